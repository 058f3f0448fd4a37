Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Runs a command against the database named by the connection string "CAS" in Web.config.
    ''' </summary>
    Friend Module DataAccess
        Friend Function GetDataTable(ByVal command As MySqlCommand) As DataTable
            Dim table As New DataTable
            Using connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
                command.Connection = connection
                Using adapter As New MySqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function
    End Module
End Namespace
