Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Filled by DoctorBLL.Retrieve, each column converted with ToString.
    ''' </summary>
    Public Class DoctorDto
        Public Property DocName As String
        Public Property DocQualification As String
    End Class

    Public Class DoctorSettingsDto
        Public Property FixedConsultPanel As Integer
    End Class

    ''' <summary>
    ''' Filled by SettingsBLL; left at defaults when no settings row is read.
    ''' </summary>
    Public Class HospitalSettingsDto
        Public Property NursesBackDateEditInHours As Integer
        Public Property WebImagePath As String
    End Class
End Namespace
