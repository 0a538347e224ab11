Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class DoctorBLL
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of DoctorDto)
            ' Each condition's placeholder number is its index in criteria, so the values passed
            ' below in the same order line up; two conditions give "docname = @p0 AND docode =
            ' @p1".
            Dim conditions = criteria.Select(Function(c, i) c.Field & " " & c.Operator & " @p" & i).ToArray()
            Dim sql As String = "SELECT docname, docqualification FROM doctors"
            ' An empty criteria list adds no WHERE clause, so every doctor is returned.
            If conditions.Length > 0 Then sql = sql & " WHERE " & String.Join(" AND ", conditions)
            Return DataAccess.GetDataTable(sql, criteria.Select(Function(c) c.Value).ToArray()).Select().
                Select(Function(dr) New DoctorDto With {.DocName = dr("docname").ToString(), .DocQualification = dr("docqualification").ToString()}).ToList()
        End Function
    End Class
End Namespace
