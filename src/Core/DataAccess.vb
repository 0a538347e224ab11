Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Runs a query against the PostgreSQL database named by the "Default" connection string in web.config.</summary>
    Public Class DataAccess
        ''' <summary>Fills a table from <paramref name="sql"/>, whose @p0, @p1, ... take <paramref name="values"/> in order.</summary>
        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Default").ConnectionString)
                Using cmd As New NpgsqlCommand(sql, con)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                    Next
                    Using da As New NpgsqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function
    End Class
End Namespace
