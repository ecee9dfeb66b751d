Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class ip_receiptentry_aspx
    Inherits Global.IP_ReceiptEntry

    ''' <summary>
    ''' Builds the receipt page's payment-entry controls, one private function per control, for two
    ''' numbered groups of amount boxes, detail boxes and drop-downs. Each function creates a new
    ''' control, stores it in the page field of the same name before configuring it, ties it to this
    ''' page through TemplateControl, then sets its ID, length limit, style and client-script hooks
    ''' and returns it to its caller. Amount boxes start at "0" and pass each keystroke through the
    ''' NumbersOnly script. Detail boxes and drop-downs start disabled, so script must enable them
    ''' before their values post back. The search update panel is the one container built here, and
    ''' two further builder functions supply its content and its triggers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelSearch() As UpdatePanel
        Dim result As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        ' The field is assigned before any property is set, so UpdatePanelSearch and the returned
        ' object are one instance, even while the panel is still being configured.
        UpdatePanelSearch = ctrl
        ' Wrapping the method in a CompiledTemplateBuilder defers it: __BuildControl__control53
        ' runs each time the panel instantiates its template, not during this call.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control53))
        ctrl.ID = "UpdatePanelSearch"
        ' The panel's own Triggers collection is handed to __BuildControl__control77 to fill,
        ' after the ID has been set.
        __BuildControl__control77(ctrl.Triggers)
        ' result is assigned only after every setting is applied, so the caller always receives a
        ' fully configured panel.
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' First amount box: right-aligned, at most 17 characters, starting at "0"; the other amount
    ''' boxes below repeat this pattern with their own IDs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCashRcptTxt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        CashRcptTxt = ctrl
        ' TemplateControl = Me makes this page the control's owning template, the same step every
        ' builder here performs right after storing the field.
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' MaxLength renders as the maxlength attribute, so the browser stops input at 17
        ' characters, counting any decimal point or sign the script allows.
        ctrl.MaxLength = 17
        ctrl.ID = "CashRcptTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right;")
        ' Starting at "0" rather than empty means an untouched box posts back a numeric string
        ' instead of an empty one.
        ctrl.Value = "0"
        ' The handler's result is returned, so when NumbersOnly returns false the browser discards
        ' that keystroke.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same amount-box settings as CashRcptTxt; only the style string lacks the trailing semicolon,
    ''' which does not change rendering.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChkamnt1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Chkamnt1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 17
        ctrl.ID = "Chkamnt1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right")
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Detail box: starts disabled, capped at 20 characters and carries the Mandatory CSS class.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChk1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Chk1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Chk1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ' Browsers leave disabled inputs out of the form post, so the server receives no value for
        ' this box unless client script enables it first.
        ctrl.Disabled = True
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Date box that cannot be typed into; its value can only come from the calendar script opened
    ''' on focus.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChkdate1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Chkdate1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Chkdate1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ' readonly blocks typing but, unlike disabled, still lets the field post back once
        ' enabled.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' NewCal1 receives this control's ID as a literal string plus the "ddmmyyyy" format, so
        ' renaming the ID means editing this string too.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal1('Chkdate1Txt','ddmmyyyy')")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Disabled box with no MaxLength set, so the browser puts no cap on its length, unlike
    ''' Acno2Txt's 12.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAcno1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Acno1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Acno1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Disabled box capped at 30 characters; it carries no Mandatory class, unlike BN2Txt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBN1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        BN1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "BN1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.Disabled = True
        ctrl.MaxLength = 30
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Amount box with the same 17-character, "0"-default, NumbersOnly settings as CashRcptTxt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcardAmnt1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        cardAmnt1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 17
        ctrl.ID = "cardAmnt1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right")
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory detail box that starts disabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCard1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Card1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Capped at 4 characters, whereas Card2Txt sets no limit at all.
        ctrl.MaxLength = 4
        ctrl.ID = "Card1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Date box filled through the NewCal1 picker like Chkdate1Txt, but without the Mandatory class
    ''' that ExpDate2Txt carries.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlExpDate1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ExpDate1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "ExpDate1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ' A disabled input cannot take focus, so the onfocus picker cannot open until script
        ' clears disabled; readonly then still blocks typing.
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal1('ExpDate1Txt','ddmmyyyy')")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden input with no starting value; it is not disabled, so whatever value client script
    ''' writes into it posts back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnExpdtflag() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnExpdtflag = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnExpdtflag"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory detail box capped at 30 characters, starting disabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCN1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        CN1Txt = ctrl
        ctrl.TemplateControl = Me
        ' The class is set before type and ID here; the order of these calls changes no behavior,
        ' only which attribute is written first.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CN1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Plain disabled box with no length cap and no Mandatory class, so it posts nothing until
    ''' script enables it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAuc1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Auc1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Auc1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same plain disabled setup as Auc1Txt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRcpt1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Rcpt1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Rcpt1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Drop-down that starts disabled and gets no options from this method.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSelectSwipMachine() As HtmlSelect
        Dim result As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        SelectSwipMachine = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SelectSwipMachine"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
        ' Every change of selection runs the SelectBank script on the client, before any postback.
        CType(ctrl, IAttributeAccessor).SetAttribute("onchange", "SelectBank();")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Amount box with the same 17-character, "0"-default, NumbersOnly settings as the other amount
    ''' boxes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTrnsAmnt1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        TrnsAmnt1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 17
        ctrl.ID = "TrnsAmnt1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right")
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory drop-down that starts disabled; unlike SelectSwipMachine it has no onchange
    ''' script.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSelectBankPayment() As HtmlSelect
        Dim result As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        SelectBankPayment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SelectBankPayment"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory detail box with the widest cap in this group, 75 characters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRef1Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Ref1Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Ref1Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.MaxLength = 75
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory date box filled only through NewCal1, which receives this ID as a literal string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTransDateTxt1() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        TransDateTxt1 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "TransDateTxt1"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal1('TransDateTxt1','ddmmyyyy')")
        ' readonly is set after onfocus; as with the other date boxes, only the picker can change
        ' the value once the box is enabled.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Amount box for the second group, same 17-character, "0"-default, NumbersOnly settings as
    ''' CashRcptTxt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCashRcptTxt2() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        CashRcptTxt2 = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 17
        ctrl.ID = "CashRcptTxt2"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right")
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Second-group amount box with the same settings as Chkamnt1Txt; note the capital A in its ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChkAmnt2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ChkAmnt2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 17
        ctrl.ID = "ChkAmnt2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right")
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Second-group counterpart of SelectBankPayment: disabled, Mandatory, with no options or
    ''' change script set here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSelect2BankPayment() As HtmlSelect
        Dim result As HtmlSelect
        Dim ctrl As HtmlSelect = New HtmlSelect()
        Select2BankPayment = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Select2BankPayment"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Matches Chk1Txt: disabled, 20-character cap, Mandatory.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChk2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Chk2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Chk2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Matches Chkdate1Txt apart from the ID passed to NewCal1, which must stay equal to this
    ''' control's ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlChkdate2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Chkdate2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Chkdate2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal1('Chkdate2Txt','ddmmyyyy')")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Disabled box capped at 12 characters, unlike Acno1Txt, which has no cap.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAcno2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Acno2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 12
        ctrl.ID = "Acno2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Capped at 30 characters like BN1Txt, but narrower and marked Mandatory.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBN2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        BN2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 30
        ctrl.ID = "BN2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Second-group amount box with the shared 17-character, "0"-default, NumbersOnly settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcardAmnt2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        cardAmnt2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 17
        ctrl.ID = "cardAmnt2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; text-align: right")
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory disabled box with no MaxLength, so its length is unbounded in the browser.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCard2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Card2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Card2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same picker-only date box as ExpDate1Txt, but marked Mandatory.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlExpDate2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ExpDate2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "ExpDate2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal1('ExpDate2Txt','ddmmyyyy')")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Mandatory disabled box with no MaxLength, unlike CN1Txt's 30-character cap.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCN2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        CN2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CN2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 94%")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Same plain disabled setup as Auc1Txt: no cap, no Mandatory class, not posted until enabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAuc2Txt() As HtmlInputText
        Dim result As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Auc2Txt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "Auc2Txt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        ctrl.Disabled = True
        result = ctrl
        Return result
    End Function
End Class
End Namespace
