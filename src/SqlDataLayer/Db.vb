Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.SqlDataLayer
    ''' <summary>Runs SQL on the "CAS" connection string. p holds name/value pairs: "name", value, ... (Nothing goes as NULL).</summary>
    Public Class Db
        Private Shared Function Cmd(sql As String, p() As Object) As NpgsqlCommand
            Dim c As New NpgsqlCommand(sql, New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString))
            For i As Integer = 0 To p.Length - 2 Step 2
                c.Parameters.AddWithValue(p(i), If(p(i + 1), DBNull.Value))
            Next
            Return c
        End Function

        Public Shared Function GetTable(sql As String, ParamArray p() As Object) As DataTable
            Dim t As New DataTable
            Using c = Cmd(sql, p)
                Call New NpgsqlDataAdapter(c).Fill(t)
            End Using
            Return t
        End Function

        ''' <summary>The first value as text ("" for NULL), or Nothing when there is no row.</summary>
        Public Shared Function Scalar(sql As String, ParamArray p() As Object) As String
            Dim r = GetTable(sql, p).Rows
            Return If(r.Count > 0, r(0)(0).ToString(), Nothing)
        End Function

        Public Shared Function Execute(sql As String, ParamArray p() As Object) As Integer
            Using c = Cmd(sql, p), cn = c.Connection
                cn.Open()
                Return c.ExecuteNonQuery()
            End Using
        End Function
    End Class
End Namespace
