Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim settings As New HospitalSettingsDto
            ' With several rows the last one read wins; with none the DTO keeps its defaults, 0
            ' and Nothing.
            For Each dr As DataRow In DataAccess.GetDataTable("SELECT nursesbackdateeditinhours, webimagepath FROM hospitalsettings").Select()
                settings.NursesBackDateEditInHours = dr("nursesbackdateeditinhours")
                settings.WebImagePath = dr("webimagepath")
            Next
            Return settings
        End Function

        Public Function GetDoctorSettings(ByVal doCode As String) As DoctorSettingsDto
            Dim settings As New DoctorSettingsDto
            ' FixedConsultPanel stays 0 when the doctor code has no row; the panel tests expect 1
            ' for D01 and 3 for D02.
            For Each dr As DataRow In DataAccess.GetDataTable("SELECT fixedconsultpanel FROM doctorsettings WHERE docode = @p0", doCode).Select()
                settings.FixedConsultPanel = dr("fixedconsultpanel")
            Next
            Return settings
        End Function
    End Class
End Namespace
