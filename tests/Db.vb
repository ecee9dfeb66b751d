Imports Npgsql

''' <summary>A discharge bill (or an advance) the tests made, with its patient and admission.</summary>
Public Class Bill
    Public No, Slno, IpNo, PtNo, Name As String
End Class

''' <summary>The program's database: tests insert their own rows (numbered past any there) and read back what the page stored.</summary>
Public Module Db
    Const Connection As String = "Host=127.0.0.1;Port=5432;Database=receipts;Username=receipts;Password=receipts"
    Dim Last As Integer = Scalar("SELECT COALESCE(GREATEST((SELECT max(substr(pt_no,2)::int) FROM patient WHERE pt_no ~ '^P\d{6}$'), " &
        "(SELECT max(substr(mh_code,2)::int) FROM mhospital WHERE mh_code ~ '^T\d{6}$'), (SELECT max(dm_no::int) FROM dischargebill WHERE dm_no ~ '^\d+$'), " &
        "(SELECT max(ar_no::int) FROM ipadvance WHERE ar_no ~ '^\d+$')), 0)")

    ''' <summary>Runs statements with @p0, @p1 … bound to values; answers the first column of the first row.</summary>
    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using connect As New NpgsqlConnection(Connection), command As New NpgsqlCommand(sql, connect)
            connect.Open()
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & i, values(i))
            Next
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A six-digit number no test row has used yet.</summary>
    Public Function NextNo() As String
        Return Threading.Interlocked.Increment(Last).ToString("000000")
    End Function

    ''' <summary>A hospital with its own counter (same code), where U001 may add and delete receipts; settings is an
    ''' UPDATE's SET list for the hospital row.</summary>
    Public Function NewPlace(Optional settings As String = "mhc_name=mhc_name", Optional lastReceipt As Integer = 0) As String
        Dim code = "T" & NextNo()
        Scalar("INSERT INTO mhospital (mh_code, mhc_name) VALUES (@p0,'Test hospital'); INSERT INTO mcounter VALUES (@p0,'Test counter',@p1); " &
               "INSERT INTO muserrights VALUES ('U001',@p0,'IP','RECEIPTENTRY',true,true); UPDATE mhospital SET " & settings & " WHERE mh_code=@p0", code, lastReceipt)
        Return code
    End Function

    ''' <summary>A patient, an admission and a cash discharge bill (payable: net less advance), or an advance of net,
    ''' dated days from now.</summary>
    Public Function NewBill(net As Decimal, Optional advance As Decimal = 0, Optional days As Integer = 0, Optional isAdvance As Boolean = False) As Bill
        Dim n = NextNo()
        Dim b As New Bill With {.No = n, .Slno = "S" & n, .IpNo = "IP" & n, .PtNo = "P" & n, .Name = "Patient " & n}
        Scalar("INSERT INTO patient VALUES (@p0,'Mr',@p1,'9000000000','patient@example.org'); INSERT INTO ipadmission VALUES (@p2,@p0,'H01'); " &
               If(isAdvance, "INSERT INTO ipadvance VALUES (@p3,@p4,'A',@p5,@p2,@p6)",
                  "INSERT INTO dischargebill (dmc_slno,dm_no,dmc_type,dmd_date,ip_no,dmn_netamt,dmn_advance) VALUES (@p3,@p4,'C',@p5,@p2,@p6,@p7)"),
               b.PtNo, b.Name, b.IpNo, b.Slno, n, Date.Now.AddDays(days), net, advance)
        Return b
    End Function

    ''' <summary>The bill's receipts: one column (or expression) of each, joined by "|".</summary>
    Public Function Receipts(bill As Bill, column As String) As String
        Return Scalar("SELECT COALESCE(string_agg((" & column & ")::text, '|' ORDER BY irc_slno), '') FROM ipreceipt WHERE dmc_slno=@p0", bill.Slno)
    End Function

    ''' <summary>Edit locks held on the bill.</summary>
    Public Function Locks(bill As Bill) As Long
        Return Scalar("SELECT count(*) FROM tracklog WHERE trc_pkslno=@p0", bill.Slno)
    End Function
End Module
