Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class AllergiesBLL
        ''' <summary>At most maxRows of the patient's allergies of one kind ("D" drug, "X" other).</summary>
        Public Function RetrieveAsDt(ByVal ptNo As String, ByVal maxRows As Integer, ByVal kind As String) As DataTable
            Return DataAccess.GetDataTable("SELECT genericname, medicineitem, algytype, otherallergy FROM allergies" &
                " WHERE pt_no = @p0 AND kind = @p1 ORDER BY allergyid LIMIT @p2", ptNo, kind, maxRows)
        End Function
    End Class
End Namespace
