Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Runs the data layer's SQL on the hospital database named "HospitalDb" in web.config.</summary>
    Friend Module Db

        ''' <summary>
        ''' Returns the connection already open, so a caller can begin a transaction on it at once;
        ''' the caller owns it and must dispose it.
        ''' </summary>
        Friend Function Open() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("HospitalDb").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Each call opens and closes a connection of its own; a query with no rows gives an empty
        ''' table rather than Nothing.
        ''' </summary>
        Friend Function GetTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = Open(), cmd As NpgsqlCommand = NewCommand(con, sql, parameters)
                Using adapter As New NpgsqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Runs on the caller's connection and never opens or closes it, so several statements can
        ''' share one transaction.
        ''' </summary>
        Friend Sub Execute(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter)
            Using cmd As NpgsqlCommand = NewCommand(con, sql, parameters)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Function NewCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal parameters() As NpgsqlParameter) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For Each parameter As NpgsqlParameter In parameters
                ' A parameter whose value is Nothing, such as an unset string field of the note,
                ' is sent as SQL NULL.
                If parameter.Value Is Nothing Then parameter.Value = DBNull.Value
                cmd.Parameters.Add(parameter)
            Next
            Return cmd
        End Function

    End Module

End Namespace
