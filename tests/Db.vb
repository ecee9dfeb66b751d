Imports Npgsql

''' <summary>The program's database: tests insert their own rows and read back what the page stored.</summary>
Public Module Db
    Const Connection As String = "Host=127.0.0.1;Port=5432;Database=receipts;Username=receipts;Password=receipts"

    ''' <summary>Runs one statement with @p0, @p1 … bound to values; answers the first column of the first row.</summary>
    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using connect As New NpgsqlConnection(Connection), command As New NpgsqlCommand(sql, connect)
            connect.Open()
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & i, values(i))
            Next
            Return command.ExecuteScalar()
        End Using
    End Function
End Module
