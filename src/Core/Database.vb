Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The CAS database: MariaDB at the "CAS" connection string, run in ORACLE sql_mode, the
    ''' dialect the application's SQL is written in (rownum).
    ''' </summary>
    Friend NotInheritable Class Database

        Private Sub New()
        End Sub

        ''' <summary>Rows of <paramref name="selectSql"/> matching the criteria, in the given order.</summary>
        Public Shared Function Query(selectSql As String, criteria As Criteria, orderBy As String) As DataTable
            Dim command As New MySqlConnector.MySqlCommand()
            command.CommandText = selectSql & criteria.ToWhereClause(command) & " ORDER BY " & orderBy
            Return Fill(command)
        End Function

        Public Shared Function Fill(command As MySqlConnector.MySqlCommand) As DataTable
            Using connection As New MySqlConnector.MySqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
                connection.Open()
                Using mode As New MySqlConnector.MySqlCommand("SET sql_mode=ORACLE", connection)
                    mode.ExecuteNonQuery()
                End Using
                command.Connection = connection
                Dim table As New DataTable
                Using adapter As New MySqlConnector.MySqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Function

    End Class

End Namespace
