Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class IPAdmissionBLL
        Public Function GetPanLimit(hocode As String) As String
            Return Db.Scalar("SELECT mhn_panlimit FROM mhospital WHERE mh_code=@h", "h", hocode)
        End Function

        ''' <summary>"0", or a message when the admission's cash receipts plus amount pass the hospital's cash limit (0: none).</summary>
        Public Function CheckCashLimit(amount As Decimal, mode As String, ipno As String, hocode As String, x As Integer) As String
            Return Db.Scalar("SELECT CASE WHEN h.mhn_cashlimit>0 AND @a+(SELECT COALESCE(SUM(irn_amount),0) FROM ipreceipt WHERE ip_no=@i AND irc_cancel IS DISTINCT FROM 'C')>h.mhn_cashlimit " &
                "THEN 'Cash received for this admission exceeds the cash limit of Rs. '||h.mhn_cashlimit ELSE '0' END FROM mhospital h WHERE h.mh_code=@h",
                "a", amount, "i", ipno, "h", hocode)
        End Function

        ''' <summary>The patient's unpaid dues (other than diet dues).</summary>
        Public Function getdueamt(ptno As String, hocode As String) As String
            Return Db.Scalar("SELECT COALESCE(SUM(pdn_amount-pdn_paid),0) FROM patientdue WHERE pdc_type<>'P' AND pt_no=@p AND mh_code=@h", "p", ptno, "h", hocode)
        End Function

        ''' <summary>The bank of a swipe machine; swcode is "bank,machine" or the machine's code.</summary>
        Public Function GetSwipemachinesdefault(swcode As String) As String
            Return Db.Scalar("SELECT bkc_code FROM mswipemachine WHERE sw_code=@s", "s", swcode.Split(","c).Last())
        End Function
    End Class
End Namespace
