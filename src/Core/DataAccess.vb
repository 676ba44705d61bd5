Namespace Cylaza.Sysatro.CAS.Core
    Public Class DataAccess
        ''' <summary>
        ''' Each call opens its own connection from the CAS connection string, and the Using blocks
        ''' close it even when Fill throws.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal sql As String) As DataTable
            Using connection As New Npgsql.NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
                Using adapter As New Npgsql.NpgsqlDataAdapter(sql, connection)
                    Dim table As New DataTable
                    adapter.Fill(table)
                    Return table
                End Using
            End Using
        End Function
    End Class
End Namespace
