Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class InPatientBLL
        ''' <summary>The admission's insurance serial number, scheme code and scheme name; no row when it has neither.
        ''' The further key is not given by any caller here.</summary>
        Public Function InsuranceScheme(ByVal ipNo As String, ByVal furtherKey As String) As DataTable
            Return DataAccess.GetDataTable("SELECT a.insurslno, a.sccode, s.schemedesc FROM admissions a LEFT JOIN schemes s ON s.sccode = a.sccode" &
                " WHERE a.ipno = @p0 AND (a.insurslno IS NOT NULL OR a.sccode IS NOT NULL)", ipNo)
        End Function
    End Class
End Namespace
