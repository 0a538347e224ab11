Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL
        ''' <summary>The patient's row; the further keys are not given by any caller here.</summary>
        Public Function GetPatientById(ByVal ptNo As String, ByVal ParamArray furtherKeys() As String) As DataTable
            Return DataAccess.GetDataTable("SELECT * FROM patients WHERE pt_no = @p0", ptNo)
        End Function
    End Class
End Namespace
