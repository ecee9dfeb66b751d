Partial Public Class IP_ReceiptEntry

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''passptno control.
    '''</summary>
    Protected WithEvents passptno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''passptname control.
    '''</summary>
    Protected WithEvents passptname As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''passremarks control.
    '''</summary>
    Protected WithEvents passremarks As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''hdnIRNO control.
    '''</summary>
    Protected WithEvents hdnIRNO As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDecimalCount control.
    '''</summary>
    Protected WithEvents hidDecimalCount As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidpastryallow control.
    '''</summary>
    Protected WithEvents hidpastryallow As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidrecpdelallow control.
    '''</summary>
    Protected WithEvents hidrecpdelallow As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Hidmcslnum control.
    '''</summary>
    Protected WithEvents Hidmcslnum As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidReason control.
    '''</summary>
    Protected WithEvents hidReason As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidtransblockflag control.
    '''</summary>
    Protected WithEvents hidtransblockflag As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnresetcontrols control.
    '''</summary>
    Protected WithEvents btnresetcontrols As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnUserShift control.
    '''</summary>
    Protected WithEvents hdnUserShift As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidUsCode control.
    '''</summary>
    Protected WithEvents hidUsCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDigitalPrint control.
    '''</summary>
    Protected WithEvents hdnDigitalPrint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnMobileNo control.
    '''</summary>
    Protected WithEvents hdnMobileNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnEmail control.
    '''</summary>
    Protected WithEvents hdnEmail As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''RcptTxt control.
    '''</summary>
    Protected WithEvents RcptTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''DateTxt2 control.
    '''</summary>
    Protected WithEvents DateTxt2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cancelLBL control.
    '''</summary>
    Protected WithEvents cancelLBL As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel4 control.
    '''</summary>
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''DateTxt control.
    '''</summary>
    Protected WithEvents DateTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TypeSelect control.
    '''</summary>
    Protected WithEvents TypeSelect As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''BillTxt control.
    '''</summary>
    Protected WithEvents BillTxt As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''BillDetailsBtn control.
    '''</summary>
    Protected WithEvents BillDetailsBtn As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''LoadIPAdmiss control.
    '''</summary>
    Protected WithEvents LoadIPAdmiss As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''LoadIPAdvance control.
    '''</summary>
    Protected WithEvents LoadIPAdvance As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''SearchLoad control.
    '''</summary>
    Protected WithEvents SearchLoad As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''dmcslno control.
    '''</summary>
    Protected WithEvents dmcslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidipno control.
    '''</summary>
    Protected WithEvents hidipno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''ircslno control.
    '''</summary>
    Protected WithEvents ircslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidptno control.
    '''</summary>
    Protected WithEvents hidptno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidptname control.
    '''</summary>
    Protected WithEvents hidptname As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidIRDDATE control.
    '''</summary>
    Protected WithEvents hidIRDDATE As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''canclstatHidden control.
    '''</summary>
    Protected WithEvents canclstatHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidMode control.
    '''</summary>
    Protected WithEvents hidMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Loadsearch control.
    '''</summary>
    Protected WithEvents Loadsearch As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''deltrackloBtn control.
    '''</summary>
    Protected WithEvents deltrackloBtn As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Sendpassreq control.
    '''</summary>
    Protected WithEvents Sendpassreq As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''BillBtn control.
    '''</summary>
    Protected WithEvents BillBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hidpannmbrlimit control.
    '''</summary>
    Protected WithEvents hidpannmbrlimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfswaipeMachineCode control.
    '''</summary>
    Protected WithEvents hfswaipeMachineCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfswcode control.
    '''</summary>
    Protected WithEvents hfswcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''UpdatePanel3 control.
    '''</summary>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''PatientTxt control.
    '''</summary>
    Protected WithEvents PatientTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''IpnHdn control.
    '''</summary>
    Protected WithEvents IpnHdn As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''SltnTxt control.
    '''</summary>
    Protected WithEvents SltnTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''PTNameTxt control.
    '''</summary>
    Protected WithEvents PTNameTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''UpdatePanelTop control.
    '''</summary>
    Protected WithEvents UpdatePanelTop As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''admfrom control.
    '''</summary>
    Protected WithEvents admfrom As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''admto control.
    '''</summary>
    Protected WithEvents admto As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''rptsearchbill control.
    '''</summary>
    Protected WithEvents rptsearchbill As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''advfrom control.
    '''</summary>
    Protected WithEvents advfrom As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''advto control.
    '''</summary>
    Protected WithEvents advto As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''rptsearchbill2 control.
    '''</summary>
    Protected WithEvents rptsearchbill2 As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdatePanel2 control.
    '''</summary>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''BillamntTxt control.
    '''</summary>
    Protected WithEvents BillamntTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''VatTxt control.
    '''</summary>
    Protected WithEvents VatTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CesTxt control.
    '''</summary>
    Protected WithEvents CesTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''AdvStldTxt control.
    '''</summary>
    Protected WithEvents AdvStldTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''PtntTxt control.
    '''</summary>
    Protected WithEvents PtntTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CrAdvStldTxt control.
    '''</summary>
    Protected WithEvents CrAdvStldTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CrdtAmntTxt control.
    '''</summary>
    Protected WithEvents CrdtAmntTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''DisVouTxt control.
    '''</summary>
    Protected WithEvents DisVouTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''VatClctdTxt control.
    '''</summary>
    Protected WithEvents VatClctdTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CesscltdTxt control.
    '''</summary>
    Protected WithEvents CesscltdTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RcvdAmntTxt control.
    '''</summary>
    Protected WithEvents RcvdAmntTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BlncTxt control.
    '''</summary>
    Protected WithEvents BlncTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CncsnTxt control.
    '''</summary>
    Protected WithEvents CncsnTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''PannmbrTxt control.
    '''</summary>
    Protected WithEvents PannmbrTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''UpdatePanelAmount control.
    '''</summary>
    Protected WithEvents UpdatePanelAmount As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''RmrksTxt control.
    '''</summary>
    Protected WithEvents RmrksTxt As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''AuthoritySelect control.
    '''</summary>
    Protected WithEvents AuthoritySelect As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''CategorySelect control.
    '''</summary>
    Protected WithEvents CategorySelect As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''BankSelect control.
    '''</summary>
    Protected WithEvents BankSelect As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''UpdatePanelRemarks control.
    '''</summary>
    Protected WithEvents UpdatePanelRemarks As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''searchfrom control.
    '''</summary>
    Protected WithEvents searchfrom As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''searchto control.
    '''</summary>
    Protected WithEvents searchto As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RptSearch control.
    '''</summary>
    Protected WithEvents RptSearch As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdatePanelSearch control.
    '''</summary>
    Protected WithEvents UpdatePanelSearch As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''CashRcptTxt control.
    '''</summary>
    Protected WithEvents CashRcptTxt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Chkamnt1Txt control.
    '''</summary>
    Protected WithEvents Chkamnt1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Chk1Txt control.
    '''</summary>
    Protected WithEvents Chk1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Chkdate1Txt control.
    '''</summary>
    Protected WithEvents Chkdate1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Acno1Txt control.
    '''</summary>
    Protected WithEvents Acno1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BN1Txt control.
    '''</summary>
    Protected WithEvents BN1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cardAmnt1Txt control.
    '''</summary>
    Protected WithEvents cardAmnt1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Card1Txt control.
    '''</summary>
    Protected WithEvents Card1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ExpDate1Txt control.
    '''</summary>
    Protected WithEvents ExpDate1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnExpdtflag control.
    '''</summary>
    Protected WithEvents hdnExpdtflag As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''CN1Txt control.
    '''</summary>
    Protected WithEvents CN1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Auc1Txt control.
    '''</summary>
    Protected WithEvents Auc1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Rcpt1Txt control.
    '''</summary>
    Protected WithEvents Rcpt1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''SelectSwipMachine control.
    '''</summary>
    Protected WithEvents SelectSwipMachine As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''TrnsAmnt1Txt control.
    '''</summary>
    Protected WithEvents TrnsAmnt1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''SelectBankPayment control.
    '''</summary>
    Protected WithEvents SelectBankPayment As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''Ref1Txt control.
    '''</summary>
    Protected WithEvents Ref1Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TransDateTxt1 control.
    '''</summary>
    Protected WithEvents TransDateTxt1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CashRcptTxt2 control.
    '''</summary>
    Protected WithEvents CashRcptTxt2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ChkAmnt2Txt control.
    '''</summary>
    Protected WithEvents ChkAmnt2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Select2BankPayment control.
    '''</summary>
    Protected WithEvents Select2BankPayment As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''Chk2Txt control.
    '''</summary>
    Protected WithEvents Chk2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Chkdate2Txt control.
    '''</summary>
    Protected WithEvents Chkdate2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Acno2Txt control.
    '''</summary>
    Protected WithEvents Acno2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''BN2Txt control.
    '''</summary>
    Protected WithEvents BN2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cardAmnt2Txt control.
    '''</summary>
    Protected WithEvents cardAmnt2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Card2Txt control.
    '''</summary>
    Protected WithEvents Card2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ExpDate2Txt control.
    '''</summary>
    Protected WithEvents ExpDate2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CN2Txt control.
    '''</summary>
    Protected WithEvents CN2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Auc2Txt control.
    '''</summary>
    Protected WithEvents Auc2Txt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''UpdatePanelFooter control.
    '''</summary>
    Protected WithEvents UpdatePanelFooter As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''SaveBtnsvr control.
    '''</summary>
    Protected WithEvents SaveBtnsvr As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''DeleteBtnSvr control.
    '''</summary>
    Protected WithEvents DeleteBtnSvr As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''SearchBtn control.
    '''</summary>
    Protected WithEvents SearchBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''SaveBtn control.
    '''</summary>
    Protected WithEvents SaveBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''DeleteBtn control.
    '''</summary>
    Protected WithEvents DeleteBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''CloseBtn control.
    '''</summary>
    Protected WithEvents CloseBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''PrintBtn control.
    '''</summary>
    Protected WithEvents PrintBtn As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnClose control.
    '''</summary>
    Protected WithEvents btnClose As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    '''<summary>
    '''updatepanel5 control.
    '''</summary>
    Protected WithEvents updatepanel5 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''lblCanctext control.
    '''</summary>
    Protected WithEvents lblCanctext As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtCancelRemarks control.
    '''</summary>
    Protected WithEvents txtCancelRemarks As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''Hidden1 control.
    '''</summary>
    Protected WithEvents Hidden1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
