Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class IpDischargeBillBLL
        ''' <summary>Edit locks of the given type (e.g. DBED, discharge bill editing) on the bill.</summary>
        Public Function SelectBlockListForEditing(slno As String, type As String) As DataTable
            ' The LEFT JOIN keeps a lock even when its editing user has no muser row; usc_name is
            ' then null.
            Return Db.GetTable("SELECT t.trc_machine, t.trc_websessionid, u.usc_name FROM tracklog t LEFT JOIN muser u ON u.us_code=t.trc_eduscode " &
                "WHERE t.trc_pkslno=@s AND t.trn_type=@t", "s", slno, "t", type)
        End Function

        Public Function GetSearchData(slno As String) As DataTable
            ' Returns an empty table when no discharge bill has that serial.
            Return Db.GetTable("SELECT dmc_detmodified FROM dischargebill WHERE dmc_slno=@s", "s", slno)
        End Function

        Public Function CheckCreditnotetatus(dmcslno As String) As String
            ' The count comes back as text, and "0" means no credit note exists for the bill.
            Return Db.Scalar("SELECT count(*) FROM ipcreditnote WHERE dmc_slno=@s", "s", dmcslno)
        End Function
    End Class
End Namespace
