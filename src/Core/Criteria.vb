Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Conditions, joined by AND, that a BLL's Retrieve turns into a WHERE clause.</summary>
    Public Class Criteria
        Inherits List(Of (Field As String, [Operator] As String, Value As Object))

        ''' <summary>Field and operator come from code; the value goes into the query as a parameter.</summary>
        Public Overloads Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As Object, ByVal reserved As String)
            MyBase.Add((field, [operator], value))
        End Sub
    End Class
End Namespace
