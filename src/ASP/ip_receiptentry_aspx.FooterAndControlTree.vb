Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ip_receiptentry_aspx
    Inherits Global.IP_ReceiptEntry

    ''' <summary>
    ''' Shared, so one pointer serves every instance of the page. FrameworkInitialize hands it to
    ''' SetStringResourcePointer with offset 0, and every CreateResourceBasedLiteralControl call
    ''' below reads its markup from that resource.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Shared list passed to AddWrappedFileDependencies during each page initialization, after the
    ''' control tree is built.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Fills the UpdatePanelFooter content template by adding literal markup and input controls in
    ''' turn; the order of the AddParsedSubObject calls is the render order. Each resource literal
    ''' takes an offset and a length into the string resource, and the chunks are contiguous. For
    ''' example, 89181 plus 1995 gives 91176, the next offset. So markup can't be moved across a
    ''' control without changing both numbers of the neighbouring chunks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(ByVal __ctrl As Control)
        Dim ctlCashRcptTxt As HtmlInputText
        Dim ctlHdnExpdtflag As HtmlInputHidden
        Dim ctlCN1Txt, ctlAuc1Txt, ctlRcpt1Txt As HtmlInputText
        Dim ctlSelectSwipMachine As HtmlSelect
        Dim ctlTrnsAmnt1Txt As HtmlInputText
        Dim ctlSelectBankPayment As HtmlSelect
        Dim ctlRef1Txt, ctlTransDateTxt1, ctlCashRcptTxt2, ctlChkamnt1Txt, ctlChkAmnt2Txt As HtmlInputText
        Dim ctlSelect2BankPayment As HtmlSelect
        Dim ctlChk2Txt, ctlChkdate2Txt, ctlAcno2Txt, ctlBN2Txt, ctlCardAmnt2Txt, ctlCard2Txt, ctlExpDate2Txt, ctlCN2Txt, ctlChk1Txt, ctlAuc2Txt, ctlChkdate1Txt, ctlAcno1Txt, ctlBN1Txt, ctlCardAmnt1Txt, ctlCard1Txt, ctlExpDate1Txt As HtmlInputText
        ' Adding through IParserAccessor appends each object to the container's children the way
        ' the page parser would, so literals and controls keep their markup positions.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89181, 1995, True))
        ' Each control comes from its own build helper and is then appended; the local variable
        ' only carries it to the parser.
        ctlCashRcptTxt = __BuildControlCashRcptTxt()
        parser.AddParsedSubObject(ctlCashRcptTxt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91176, 1551, True))
        ctlChkamnt1Txt = __BuildControlChkamnt1Txt()
        parser.AddParsedSubObject(ctlChkamnt1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(92727, 639, True))
        ctlChk1Txt = __BuildControlChk1Txt()
        parser.AddParsedSubObject(ctlChk1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93366, 643, True))
        ctlChkdate1Txt = __BuildControlChkdate1Txt()
        parser.AddParsedSubObject(ctlChkdate1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94009, 660, True))
        ctlAcno1Txt = __BuildControlAcno1Txt()
        parser.AddParsedSubObject(ctlAcno1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94669, 641, True))
        ctlBN1Txt = __BuildControlBN1Txt()
        parser.AddParsedSubObject(ctlBN1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(95310, 1860, True))
        ctlCardAmnt1Txt = __BuildControlcardAmnt1Txt()
        parser.AddParsedSubObject(ctlCardAmnt1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97170, 637, True))
        ctlCard1Txt = __BuildControlCard1Txt()
        parser.AddParsedSubObject(ctlCard1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97807, 656, True))
        ctlExpDate1Txt = __BuildControlExpDate1Txt()
        parser.AddParsedSubObject(ctlExpDate1Txt)
        ' A plain whitespace literal stands here instead of a resource chunk, so hdnExpdtflag
        ' follows ExpDate1Txt with no markup between them. The next offset, 98463, still continues
        ' exactly where 97807 plus 656 ended.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                "))
        ctlHdnExpdtflag = __BuildControlhdnExpdtflag()
        parser.AddParsedSubObject(ctlHdnExpdtflag)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(98463, 641, True))
        ctlCN1Txt = __BuildControlCN1Txt()
        parser.AddParsedSubObject(ctlCN1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99104, 646, True))
        ctlAuc1Txt = __BuildControlAuc1Txt()
        parser.AddParsedSubObject(ctlAuc1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99750, 640, True))
        ctlRcpt1Txt = __BuildControlRcpt1Txt()
        parser.AddParsedSubObject(ctlRcpt1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100390, 647, True))
        ctlSelectSwipMachine = __BuildControlSelectSwipMachine()
        parser.AddParsedSubObject(ctlSelectSwipMachine)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101037, 1574, True))
        ctlTrnsAmnt1Txt = __BuildControlTrnsAmnt1Txt()
        parser.AddParsedSubObject(ctlTrnsAmnt1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(102611, 646, True))
        ctlSelectBankPayment = __BuildControlSelectBankPayment()
        parser.AddParsedSubObject(ctlSelectBankPayment)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(103257, 648, True))
        ctlRef1Txt = __BuildControlRef1Txt()
        parser.AddParsedSubObject(ctlRef1Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(103905, 645, True))
        ctlTransDateTxt1 = __BuildControlTransDateTxt1()
        parser.AddParsedSubObject(ctlTransDateTxt1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(104550, 2047, True))
        ' The group suffixed 2 starts here. It has fewer controls than the first group and a
        ' different order: Select2BankPayment comes right after ChkAmnt2Txt instead of near the
        ' end. Code that pairs the two groups by position would not line up.
        ctlCashRcptTxt2 = __BuildControlCashRcptTxt2()
        parser.AddParsedSubObject(ctlCashRcptTxt2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(106597, 1579, True))
        ctlChkAmnt2Txt = __BuildControlChkAmnt2Txt()
        parser.AddParsedSubObject(ctlChkAmnt2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(108176, 658, True))
        ctlSelect2BankPayment = __BuildControlSelect2BankPayment()
        parser.AddParsedSubObject(ctlSelect2BankPayment)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(108834, 653, True))
        ctlChk2Txt = __BuildControlChk2Txt()
        parser.AddParsedSubObject(ctlChk2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(109487, 657, True))
        ctlChkdate2Txt = __BuildControlChkdate2Txt()
        parser.AddParsedSubObject(ctlChkdate2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(110144, 660, True))
        ctlAcno2Txt = __BuildControlAcno2Txt()
        parser.AddParsedSubObject(ctlAcno2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(110804, 655, True))
        ctlBN2Txt = __BuildControlBN2Txt()
        parser.AddParsedSubObject(ctlBN2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(111459, 1537, True))
        ctlCardAmnt2Txt = __BuildControlcardAmnt2Txt()
        parser.AddParsedSubObject(ctlCardAmnt2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(112996, 651, True))
        ctlCard2Txt = __BuildControlCard2Txt()
        parser.AddParsedSubObject(ctlCard2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(113647, 657, True))
        ctlExpDate2Txt = __BuildControlExpDate2Txt()
        parser.AddParsedSubObject(ctlExpDate2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(114304, 655, True))
        ctlCN2Txt = __BuildControlCN2Txt()
        parser.AddParsedSubObject(ctlCN2Txt)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(114959, 660, True))
        ctlAuc2Txt = __BuildControlAuc2Txt()
        parser.AddParsedSubObject(ctlAuc2Txt)
        ' The closing chunk ends at 115619 plus 1520, which is 117139, the offset that the
        ' updatepanel5 template begins with.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(115619, 1520, True))
    End Sub

    ''' <summary>
    ''' Builds the only trigger of UpdatePanelFooter. A click on SaveBtnsvr, which sits in the
    ''' updatepanel5 template, refreshes the footer panel during an asynchronous postback. ControlID
    ''' is a plain string, so renaming that button without changing it breaks the link at runtime,
    ''' not at build time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "SaveBtnsvr"
        trigger.EventName = "click"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds that trigger to the collection passed in, which __BuildControlUpdatePanelFooter
    ''' supplies as panel.Triggers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control81()
        __ctrl.Add(trigger)
    End Sub

    ''' <summary>
    ''' Creates the footer UpdatePanel. The page field is assigned first so the page holds this
    ''' instance. The content template is only a delegate here, so __BuildControl__control79 runs
    ''' later, when the panel instantiates its template, not during this call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelFooter() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        UpdatePanelFooter = panel
        ' CompiledTemplateBuilder wraps the build method, and the panel calls it with its own
        ' template container as __ctrl. That is why the controls built in
        ' __BuildControl__control79 land inside the panel and not directly on the form.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control79))
        panel.ID = "UpdatePanelFooter"
        __BuildControl__control80(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Builds the server button that the footer trigger listens to. The skin is applied before ID,
    ''' Text and CssClass are set, so these explicit values win over any skin values. With
    ''' UseSubmitBehavior False, the button renders as a plain button that posts back through the
    ''' ASP.NET postback script instead of submitting the form natively.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSaveBtnsvr() As Button
        Dim button As Button = New Button()
        SaveBtnsvr = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "SaveBtnsvr"
        button.Text = ""
        button.CssClass = "hide"
        button.UseSubmitBehavior = False
        Return button
    End Function

    ''' <summary>
    ''' Follows the SaveBtnsvr pattern. A click on this button is the trigger that
    ''' __BuildControl__control84 sets for updatepanel5.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDeleteBtnSvr() As Button
        Dim button As Button = New Button()
        DeleteBtnSvr = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "DeleteBtnSvr"
        button.Text = ""
        button.CssClass = "hide"
        button.UseSubmitBehavior = False
        Return button
    End Function

    ''' <summary>
    ''' Visible search button. The attributes go through IAttributeAccessor, so they are written as
    ''' given into the rendered tag. The accesskey R matches the Alt+R shown in Value, so both must
    ''' change together.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchBtn() As HtmlInputButton
        Dim button As HtmlInputButton = New HtmlInputButton()
        SearchBtn = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("title", "Click to search")
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;margin-top:5px;height:32px;")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "R")
        button.Value = "Search [Alt+R]"
        button.ID = "SearchBtn"
        Return button
    End Function

    ''' <summary>
    ''' Save button of type button, so clicking it does not submit the form on its own. Its
    ''' accesskey S matches the Alt+S in its Value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSaveBtn() As HtmlInputButton
        Dim button As HtmlInputButton = New HtmlInputButton()
        SaveBtn = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("title", "Click to save")
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "S")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:32px;margin-top:5px")
        button.Value = "Save [Alt+S]"
        button.ID = "SaveBtn"
        Return button
    End Function

    ''' <summary>
    ''' The Delete button starts out with display none in its inline style, and that style is the
    ''' only thing hiding it. Showing it means changing the style on the client. Its accesskey L
    ''' matches the Alt+L label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDeleteBtn() As HtmlInputButton
        Dim button As HtmlInputButton = New HtmlInputButton()
        DeleteBtn = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "L")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none; width: 100px;height:32px;margin-top:5px")
        button.Value = "Delete [Alt+L]"
        button.ID = "DeleteBtn"
        Return button
    End Function

    ''' <summary>
    ''' Despite the ID CloseBtn, this is the Clear button: Value reads Clear and the accesskey is C.
    ''' Like DeleteBtn and PrintBtn, it starts hidden through display none.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCloseBtn() As HtmlInputButton
        Dim button As HtmlInputButton = New HtmlInputButton()
        CloseBtn = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "C")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px; display: none;height:32px;margin-top:5px")
        button.Value = "Clear [Alt+C]"
        button.ID = "CloseBtn"
        Return button
    End Function

    ''' <summary>
    ''' Print button, hidden at the start through display none, with accesskey P matching its label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPrintBtn() As HtmlInputButton
        Dim button As HtmlInputButton = New HtmlInputButton()
        PrintBtn = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px; display: none;height:32px;margin-top:5px")
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "P")
        button.Value = "Print [Alt+P]"
        button.ID = "PrintBtn"
        Return button
    End Function

    ''' <summary>
    ''' The only button in the row built as HtmlInputSubmit with type submit, so pressing it submits
    ''' the form. This btnClose is separate from CloseBtn, which is the Clear button. Its class list
    ''' adds nd beside NewButton.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClose() As HtmlInputSubmit
        Dim button As HtmlInputSubmit = New HtmlInputSubmit()
        btnClose = button
        button.TemplateControl = Me
        button.ID = "btnClose"
        CType(button, IAttributeAccessor).SetAttribute("type", "submit")
        CType(button, IAttributeAccessor).SetAttribute("accesskey", "O")
        CType(button, IAttributeAccessor).SetAttribute("title", "Click to close")
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton nd")
        button.Value = "Close [Alt+O]"
        CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 32px;margin-top:5px;")
        Return button
    End Function

    ''' <summary>
    ''' Fills the updatepanel5 template with the button row. First come the two server buttons used
    ''' as postback targets, then the six input buttons in display order, then a spacer and closing
    ''' markup. Its one resource chunk, 117139 with length 303, continues where the footer
    ''' template's last chunk ended.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(ByVal __ctrl As Control)
        Dim ctlSaveBtnsvr, ctlDeleteBtnSvr As Button
        Dim ctlSearchBtn, ctlSaveBtn, ctlDeleteBtn, ctlCloseBtn, ctlPrintBtn As HtmlInputButton
        Dim ctlBtnClose As HtmlInputSubmit
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(117139, 303, True))
        ctlSaveBtnsvr = __BuildControlSaveBtnsvr()
        parser.AddParsedSubObject(ctlSaveBtnsvr)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlDeleteBtnSvr = __BuildControlDeleteBtnSvr()
        parser.AddParsedSubObject(ctlDeleteBtnSvr)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & vbCrLf & "                            "))
        ctlSearchBtn = __BuildControlSearchBtn()
        parser.AddParsedSubObject(ctlSearchBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlSaveBtn = __BuildControlSaveBtn()
        parser.AddParsedSubObject(ctlSaveBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlDeleteBtn = __BuildControlDeleteBtn()
        parser.AddParsedSubObject(ctlDeleteBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlCloseBtn = __BuildControlCloseBtn()
        parser.AddParsedSubObject(ctlCloseBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlPrintBtn = __BuildControlPrintBtn()
        parser.AddParsedSubObject(ctlPrintBtn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlBtnClose = __BuildControlbtnClose()
        parser.AddParsedSubObject(ctlBtnClose)
        ' This literal closes one more div than it opens, so it ends a div opened by earlier
        ' markup. Editing either side alone leaves the page's markup unbalanced.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div style=""height: 10px"">" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                    "))
    End Sub

    ''' <summary>
    ''' Builds the trigger for updatepanel5, a click on DeleteBtnSvr, matched by its server ID
    ''' string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "DeleteBtnSvr"
        trigger.EventName = "click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control84()
        __ctrl.Add(trigger)
    End Sub

    ''' <summary>
    ''' Builds updatepanel5 the same way as the footer panel: the field is assigned first, then the
    ''' template delegate pointing at __BuildControl__control82, then the ID and the triggers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlupdatepanel5() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        updatepanel5 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control82))
        panel.ID = "updatepanel5"
        ' The style is set only if the panel exposes IAttributeAccessor. When it doesn't, the
        ' TypeOf check skips the line without error, so the sizing style may never reach the
        ' output.
        If TypeOf panel Is IAttributeAccessor Then CType(panel, IAttributeAccessor).SetAttribute("style", "width:100%;height:100%;box-sizing: border-box;")
        __BuildControl__control83(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Bold heading label for the cancellation block. Because the skin is applied first, the
    ''' explicit Text and bold font override any skin values.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllblCanctext() As Label
        Dim label As Label = New Label()
        lblCanctext = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblCanctext"
        label.Text = "Reason for cancellation :"
        label.Font.Bold = True
        Return label
    End Function

    ''' <summary>
    ''' Remarks box for a cancellation. Rows is 10, but the inline height of 80px sets the displayed
    ''' size in browsers that apply CSS. Maxlength 250 is only an attribute that the browser checks;
    ''' this control does not enforce it on postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCancelRemarks() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        txtCancelRemarks = textArea
        textArea.ID = "txtCancelRemarks"
        CType(textArea, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "")
        textArea.Rows = 10
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "250")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "margin: 5px; width: 90%;height:80px;")
        Return textArea
    End Function

    ''' <summary>
    ''' Hidden field placed inside divCancel. Its type attribute is set explicitly even though
    ''' HtmlInputHidden already renders as hidden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlHidden1() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        Hidden1 = hidden
        hidden.ID = "Hidden1"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    ''' <summary>
    ''' Builds the page form and all its contents in markup order. The ScriptManager is added first
    ''' because every UpdatePanel added later needs one that appears before it in the control tree;
    ''' moving it after a panel makes the page fail at runtime. Then come passptno, passptname and
    ''' passremarks, the three from/to input pairs with their panels, the footer and button panels,
    ''' and finally the hidden divCancel block. The resource offsets continue the chain from 117442,
    ''' where the button row's chunk ended.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As HtmlForm = New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim ctlScriptManager1 As ScriptManager
        Dim ctlAdvTo As HtmlInputText
        Dim ctlUpdatePanel2, ctlUpdatePanelAmount, ctlUpdatePanelRemarks As UpdatePanel
        Dim ctlSearchFrom, ctlSearchTo As HtmlInputText
        Dim ctlUpdatePanelSearch, ctlUpdatePanelFooter, ctlUpdatePanel5 As UpdatePanel
        Dim ctlCancText As Label
        Dim ctlPassPtNo As HtmlInputText
        Dim ctlCancelRemarks As HtmlTextArea
        Dim ctlHidden1 As HtmlInputHidden
        Dim ctlPassPtName As HtmlInputText
        Dim ctlPassRemarks As HtmlTextArea
        Dim ctlUpdatePanelTop As UpdatePanel
        Dim ctlAdmFrom, ctlAdmTo As HtmlInputText
        Dim ctlUpdatePanel1 As UpdatePanel
        Dim ctlAdvFrom As HtmlInputText
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlScriptManager1 = __BuildControlScriptManager1()
        parser.AddParsedSubObject(ctlScriptManager1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(117442, 843, True))
        ctlPassPtNo = __BuildControlpassptno()
        parser.AddParsedSubObject(ctlPassPtNo)
        ' The patient name and remarks rows are inline literals, not resource chunks, so their
        ' label text can be edited here directly.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                     <tr>" & vbCrLf & "                        <td>  Patient Name </td>" & vbCrLf & "                        <td>   "))
        ctlPassPtName = __BuildControlpassptname()
        parser.AddParsedSubObject(ctlPassPtName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                     <tr>" & vbCrLf & "                        <td>  Remarks </td>" & vbCrLf & "                        <td>"))
        ctlPassRemarks = __BuildControlpassremarks()
        parser.AddParsedSubObject(ctlPassRemarks)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(118285, 1068, True))
        ctlUpdatePanelTop = __BuildControlUpdatePanelTop()
        parser.AddParsedSubObject(ctlUpdatePanelTop)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(119353, 1315, True))
        ' Each from/to pair (admfrom/admto, advfrom/advto, searchfrom/searchto) is separated by an
        ' inline To span and followed by its own update panel.
        ctlAdmFrom = __BuildControladmfrom()
        parser.AddParsedSubObject(ctlAdmFrom)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <span>To</span>" & vbCrLf & "                            "))
        ctlAdmTo = __BuildControladmto()
        parser.AddParsedSubObject(ctlAdmTo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(120668, 618, True))
        ctlUpdatePanel1 = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(ctlUpdatePanel1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(121286, 1471, True))
        ctlAdvFrom = __BuildControladvfrom()
        parser.AddParsedSubObject(ctlAdvFrom)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <span>To</span>" & vbCrLf & "                            "))
        ctlAdvTo = __BuildControladvto()
        parser.AddParsedSubObject(ctlAdvTo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(122757, 545, True))
        ctlUpdatePanel2 = __BuildControlUpdatePanel2()
        parser.AddParsedSubObject(ctlUpdatePanel2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(123302, 513, True))
        ctlUpdatePanelAmount = __BuildControlUpdatePanelAmount()
        parser.AddParsedSubObject(ctlUpdatePanelAmount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    "))
        ctlUpdatePanelRemarks = __BuildControlUpdatePanelRemarks()
        parser.AddParsedSubObject(ctlUpdatePanelRemarks)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(123815, 1174, True))
        ctlSearchFrom = __BuildControlsearchfrom()
        parser.AddParsedSubObject(ctlSearchFrom)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <span>To</span>" & vbCrLf & "                            "))
        ctlSearchTo = __BuildControlsearchto()
        parser.AddParsedSubObject(ctlSearchTo)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(124989, 568, True))
        ctlUpdatePanelSearch = __BuildControlUpdatePanelSearch()
        parser.AddParsedSubObject(ctlUpdatePanelSearch)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                            </div>" & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    "))
        ' The footer panel is added after the search panel and before updatepanel5, which holds
        ' the SaveBtnsvr button that refreshes the footer.
        ctlUpdatePanelFooter = __BuildControlUpdatePanelFooter()
        parser.AddParsedSubObject(ctlUpdatePanelFooter)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(125557, 345, True))
        ctlUpdatePanel5 = __BuildControlupdatepanel5()
        parser.AddParsedSubObject(ctlUpdatePanel5)
        ' This literal closes the main content divs and opens divCancel, which is hidden through
        ' inline display none. That div holds the cancellation label, the remarks box and Hidden1.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            <div class=""spacerdiv"">" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "         <div id=""divCancel"" style=""height: auto; display: none;"">" & vbCrLf & "            "))
        ctlCancText = __BuildControllblCanctext()
        parser.AddParsedSubObject(ctlCancText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        ctlCancelRemarks = __BuildControltxtCancelRemarks()
        parser.AddParsedSubObject(ctlCancelRemarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ctlHidden1 = __BuildControlHidden1()
        parser.AddParsedSubObject(ctlHidden1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return form
    End Function

    ''' <summary>
    ''' Builds the whole page: the doctype and html opening as literals, the head from
    ''' __BuildControl__control2, then the body with form1, then the closing tags. InitializeCulture
    ''' runs first, so any culture it sets already applies while the controls are created.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ip_receiptentry_aspx)
        InitializeCulture()
        Dim ctlHead As HtmlHead
        Dim ctlForm1 As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        ctlHead = __BuildControl__control2()
        parser.AddParsedSubObject(ctlHead)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        ctlForm1 = __BuildControlform1()
        parser.AddParsedSubObject(ctlForm1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs when the page initializes, after the base setup. The string resource pointer must be
    ''' set before __BuildControlTree, because every resource literal created during the build reads
    ''' its text through that pointer by offset and length. File dependencies are registered after
    ''' the tree exists. Request.ValidateInput turns on request validation, so form, query string
    ''' and cookie values are checked when first read, and HttpRequestValidationException is raised
    ''' on markup-like input.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed number that ASP.NET uses as the hash of this page type, for example when
    ''' producing and checking view state. Because it is a constant, every instance reports the same
    ''' value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -921090998
    End Function

    ''' <summary>
    ''' Handles a request only by passing it to the base page, which runs the full page lifecycle,
    ''' including FrameworkInitialize above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
