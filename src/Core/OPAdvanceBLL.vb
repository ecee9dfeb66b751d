Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class OPAdvanceBLL
        ''' <summary>Payment types with bp_code "B,code" (bank transfer) or "D,code" (deposit).</summary>
        Public Function GetBankPaymentDetails() As DataTable
            Return Db.GetTable("SELECT bpc_type||','||bp_code bp_code, bpc_paytypes FROM mbankpaytype ORDER BY bpc_paytypes")
        End Function
    End Class
End Namespace
