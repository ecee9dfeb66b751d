Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>A receipt as the page fills it. Every field but the edit-lock ones (trc_*, trn_*) is a column of ipreceipt.</summary>
    Public Class ReceiptEntryDto
        ''' <summary>
        ''' Text columns; any the page leaves unset stay Nothing. The tests read IRC_CLOSE back as N
        ''' after a plain save and IRC_CANCEL as C after a cancel.
        ''' </summary>
        Public IRC_SLNO, IR_NO, IRC_CLOSE, IRC_FINYEAR, DMC_TYPE, DMC_SLNO, Ip_No, PT_NO, US_CODE, CN_CODE, IPC_MHCODE, IPC_ENT,
               DA_CODE, DC_CODE, SW_CODE, BP_CODE, IRC_DESC, IRC_CHQNO, IRC_ACCNO, IRC_BANK, IRC_CARDNO, IRC_CARDNAME,
               IRC_CCAUTHCODE, IRC_CARDAPPCODE, IRC_REFCHQNO, IRC_REFACCNO, IRC_REFBANK, IRC_REFCARDNO, IRC_REFCARDNAME,
               IRC_REFCCAUTHCODE, IRC_BANKTRANSTYPE, IRC_HOSBKCCODE, IRC_NEFTREFNO, IRC_CANCEL, IRC_PATIENT, IRC_PAN As String
        ''' <summary>
        ''' Decimals cannot be Nothing, so an unused mode is 0 and is stored as 0.00. An advance
        ''' refund, for example, reads back irn_amount 0.00.
        ''' </summary>
        Public IRN_TOTAL, IRN_DISCOUNT, IRN_AMOUNT, IRN_CHEQUE, IRN_CARD, IRN_NEFT, IRN_BALANCE, IRN_REFCHEQ, IRN_REFCARD,
               IRN_SALETAX, IRN_CESS, IRN_SALETAXCOLL, IRN_CESSCOLL, IRN_COLLECTED, IRN_OUTSTAND, IRN_ADJPAID, IRN_ADJRECV As Decimal
        ''' <summary>
        ''' Nullable, so a date the page never fills stays Nothing rather than a default date.
        ''' </summary>
        Public IRD_DATE, IRD_CHQDATE, IRD_CARDEXPDT, IRD_NEFTDATE, IRD_REFCHQDT, IRD_REFCARDEXPDT As Date?
        ''' <summary>
        ''' These fields feed tracklog, whose rows the tests count by trc_pkslno equal to a bill's
        ''' dmc_slno.
        ''' </summary>
        Public trc_pkslno, trc_MACHINE, trc_EDUSCODE, trc_OSUSER, trc_websessionid, trn_orasid, trn_oraserial, trn_type As String
    End Class
End Namespace
