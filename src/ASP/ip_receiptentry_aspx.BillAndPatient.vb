Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ip_receiptentry_aspx
    Inherits Global.IP_ReceiptEntry

    ''' <summary>
    ''' Creates the hidden input dmcslno and stores it in the page field. A hidden input posts its
    ''' value with every form submit, so anything client script writes into it comes back to the
    ''' server.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldmcslno() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        dmcslno = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "dmcslno"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hidipno, a hidden input that carries its value through each postback of the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidipno() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hidipno = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hidipno"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates ircslno, another hidden input, added inside UpdatePanel3 by
    ''' __BuildControl__control13.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlircslno() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        ircslno = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "ircslno"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hidptno, a hidden input placed inside UpdatePanel3. Its value is re-rendered
    ''' whenever that panel refreshes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidptno() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hidptno = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hidptno"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hidptname, a hidden input built the same way as the others in UpdatePanel3.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidptname() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hidptname = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hidptname"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates the hidden input hidIRDDATE. Its name repeats the IRD_DATE field used by the search
    ''' repeater, but nothing here links the two.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidIRDDATE() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hidIRDDATE = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hidIRDDATE"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates canclstatHidden, a hidden input set up like the other hidden fields in this panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcanclstatHidden() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        canclstatHidden = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "canclstatHidden"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hidMode, a hidden input. Because it lives inside UpdatePanel3, a partial refresh of
    ''' that panel can rewrite its value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMode() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hidMode = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hidMode"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Loadsearch is a server Button kept out of view by the CSS class "hide". ApplyStyleSheetSkin
    ''' runs before the other properties, so values set after it override any theme skin.
    ''' UseSubmitBehavior False makes it render as type="button", posting back through the page's
    ''' __doPostBack script instead of acting as a submit input.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLoadsearch() As Button
        Dim result As Button
        Dim newControl As New Button()
        Loadsearch = newControl
        newControl.TemplateControl = Me
        newControl.ApplyStyleSheetSkin(Me)
        newControl.ID = "Loadsearch"
        newControl.Text = "Button"
        newControl.CssClass = "hide"
        newControl.UseSubmitBehavior = False
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' deltrackloBtn is hidden by inline display:none rather than a class. A hidden button still
    ''' renders, so script can click it, and its postback is asynchronous because UpdatePanel3 lists
    ''' it as a trigger.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldeltrackloBtn() As Button
        Dim result As Button
        Dim newControl As New Button()
        deltrackloBtn = newControl
        newControl.TemplateControl = Me
        newControl.ApplyStyleSheetSkin(Me)
        newControl.ID = "deltrackloBtn"
        newControl.Text = "Button"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("Style", "display: none")
        newControl.UseSubmitBehavior = False
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Sendpassreq has the same hidden setup but is not in UpdatePanel3's trigger list. Because it
    ''' lives in that panel's template, it still causes an async postback as a child control while
    ''' ChildrenAsTriggers keeps its default of True.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSendpassreq() As Button
        Dim result As Button
        Dim newControl As New Button()
        Sendpassreq = newControl
        newControl.TemplateControl = Me
        newControl.ApplyStyleSheetSkin(Me)
        newControl.ID = "Sendpassreq"
        newControl.Text = "Button"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("Style", "display: none")
        newControl.UseSubmitBehavior = False
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' BillBtn is a plain HTML button, not a server Button. type="button" does not submit the form,
    ''' and no server click handler is attached here, so its action comes from client script.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBillBtn() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim newControl As New HtmlInputButton()
        BillBtn = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "button")
        newControl.ID = "BillBtn"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("class", "NewButton")
        DirectCast(newControl, IAttributeAccessor).SetAttribute("title", "Click to search bill")
        newControl.Value = "Search Bill"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hidpannmbrlimit, a hidden input. It sits in the same UpdatePanel3 template as the
    ''' other hidden fields, so it is refreshed with them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidpannmbrlimit() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hidpannmbrlimit = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hidpannmbrlimit"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hfswaipeMachineCode, a hidden input whose value round-trips with every postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfswaipeMachineCode() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hfswaipeMachineCode = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hfswaipeMachineCode"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates hfswcode, the last hidden input added to UpdatePanel3's content.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfswcode() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        hfswcode = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hfswcode"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Builds UpdatePanel3's content, adding children in the order called with whitespace literals
    ''' between them. The order here sets only render order; which of these controls start async
    ''' postbacks is decided by the ID strings in __BuildControl__control14.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal container As Control)
        Dim billTxtControl As TextBox
        Dim hidptnameControl, hidIRDDATEControl, canclstatHiddenControl, hidModeControl As HtmlInputHidden
        Dim loadsearchControl, deltrackloBtnControl, sendpassreqControl As Button
        Dim billBtnControl As HtmlInputButton
        Dim hidpannmbrlimitControl, hfswaipeMachineCodeControl As HtmlInputHidden
        Dim billDetailsBtnControl As Button
        Dim hfswcodeControl As HtmlInputHidden
        Dim loadIPAdmissControl, loadIPAdvanceControl, searchLoadControl As Button
        Dim dmcslnoControl, hidipnoControl, ircslnoControl, hidptnoControl As HtmlInputHidden
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        billTxtControl = __BuildControlBillTxt()
        parser.AddParsedSubObject(billTxtControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        billDetailsBtnControl = __BuildControlBillDetailsBtn()
        parser.AddParsedSubObject(billDetailsBtnControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        loadIPAdmissControl = __BuildControlLoadIPAdmiss()
        parser.AddParsedSubObject(loadIPAdmissControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        loadIPAdvanceControl = __BuildControlLoadIPAdvance()
        parser.AddParsedSubObject(loadIPAdvanceControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        searchLoadControl = __BuildControlSearchLoad()
        parser.AddParsedSubObject(searchLoadControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        dmcslnoControl = __BuildControldmcslno()
        parser.AddParsedSubObject(dmcslnoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidipnoControl = __BuildControlhidipno()
        parser.AddParsedSubObject(hidipnoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        ircslnoControl = __BuildControlircslno()
        parser.AddParsedSubObject(ircslnoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidptnoControl = __BuildControlhidptno()
        parser.AddParsedSubObject(hidptnoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidptnameControl = __BuildControlhidptname()
        parser.AddParsedSubObject(hidptnameControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidIRDDATEControl = __BuildControlhidIRDDATE()
        parser.AddParsedSubObject(hidIRDDATEControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        canclstatHiddenControl = __BuildControlcanclstatHidden()
        parser.AddParsedSubObject(canclstatHiddenControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidModeControl = __BuildControlhidMode()
        parser.AddParsedSubObject(hidModeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        loadsearchControl = __BuildControlLoadsearch()
        parser.AddParsedSubObject(loadsearchControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        deltrackloBtnControl = __BuildControldeltrackloBtn()
        parser.AddParsedSubObject(deltrackloBtnControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        sendpassreqControl = __BuildControlSendpassreq()
        parser.AddParsedSubObject(sendpassreqControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        billBtnControl = __BuildControlBillBtn()
        parser.AddParsedSubObject(billBtnControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hidpannmbrlimitControl = __BuildControlhidpannmbrlimit()
        parser.AddParsedSubObject(hidpannmbrlimitControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hfswaipeMachineCodeControl = __BuildControlhfswaipeMachineCode()
        parser.AddParsedSubObject(hfswaipeMachineCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        hfswcodeControl = __BuildControlhfswcode()
        parser.AddParsedSubObject(hfswcodeControl)
        ' The final literal closes a td, so this panel's markup must sit inside a table cell
        ' opened by the surrounding content.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        "))
    End Sub

    ''' <summary>
    ''' Creates a trigger on "BillDetailsBtn" with no EventName. An AsyncPostBackTrigger without an
    ''' event name uses the target control's default event, which for a Button is Click.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "BillDetailsBtn"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Creates a trigger on "LoadIPAdmiss" that uses that control's default event.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "LoadIPAdmiss"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Creates a trigger on "LoadIPAdvance" that also relies on the default event.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "LoadIPAdvance"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Creates a trigger on "SearchLoad" that relies on the default event.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "SearchLoad"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Creates a trigger on "Loadsearch", the button hidden by the "hide" class. Its click is sent
    ''' as an async postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "Loadsearch"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Creates a trigger on "deltrackloBtn", the button hidden by display:none.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "deltrackloBtn"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Registers six triggers on UpdatePanel3, one for each ID string. Each trigger finds its
    ''' control only by that string, so a renamed or added button in the panel needs a matching
    ''' change here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal triggers As UpdatePanelTriggerCollection)
        Dim billDetailsTrigger As AsyncPostBackTrigger = __BuildControl__control15()
        triggers.Add(billDetailsTrigger)
        Dim loadIPAdmissTrigger As AsyncPostBackTrigger = __BuildControl__control16()
        triggers.Add(loadIPAdmissTrigger)
        Dim loadIPAdvanceTrigger As AsyncPostBackTrigger = __BuildControl__control17()
        triggers.Add(loadIPAdvanceTrigger)
        Dim searchLoadTrigger As AsyncPostBackTrigger = __BuildControl__control18()
        triggers.Add(searchLoadTrigger)
        Dim loadsearchTrigger As AsyncPostBackTrigger = __BuildControl__control19()
        triggers.Add(loadsearchTrigger)
        Dim deltrackloTrigger As AsyncPostBackTrigger = __BuildControl__control20()
        triggers.Add(deltrackloTrigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel3 with content from __BuildControl__control13 and triggers from
    ''' __BuildControl__control14. It is built inside UpdatePanelTop's template, so it is nested and
    ''' is re-rendered whenever UpdatePanelTop updates, for example after the SaveBtnsvr click.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel3() As UpdatePanel
        Dim result As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel3 = panel
        panel.TemplateControl = Me
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
        panel.ID = "UpdatePanel3"
        __BuildControl__control14(panel.Triggers)
        result = panel
        Return result
    End Function

    ''' <summary>
    ''' PatientTxt is read-only, so its value can only be set by script or server code, yet it still
    ''' posts back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPatientTxt() As HtmlInputText
        Dim result As HtmlInputText
        Dim newControl As New HtmlInputText()
        PatientTxt = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "text")
        newControl.ID = "PatientTxt"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Creates IpnHdn, a hidden input that sits right after PatientTxt with only whitespace between
    ''' them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlIpnHdn() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim newControl As New HtmlInputHidden()
        IpnHdn = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "IpnHdn"
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' SltnTxt is read-only and 19% wide. It is added directly before PTNameTxt with no literal
    ''' between them, so the two render side by side.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSltnTxt() As HtmlInputText
        Dim result As HtmlInputText
        Dim newControl As New HtmlInputText()
        SltnTxt = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "text")
        newControl.ID = "SltnTxt"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("style", "width: 19%")
        DirectCast(newControl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' PTNameTxt is read-only, 53% wide, with a 1px left margin that separates it from SltnTxt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPTNameTxt() As HtmlInputText
        Dim result As HtmlInputText
        Dim newControl As New HtmlInputText()
        PTNameTxt = newControl
        newControl.TemplateControl = Me
        DirectCast(newControl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "text")
        newControl.ID = "PTNameTxt"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("style", "width: 53%;margin-left:1px;")
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' Builds UpdatePanelTop's content. A run of hidden inputs and one reset button comes first,
    ''' separated by whitespace. Resource markup is then interleaved with the receipt, date and type
    ''' controls, UpdatePanel4, UpdatePanel3 and the patient fields. The nested panels are created
    ''' here, so their own templates are instantiated only after this template runs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal container As Control)
        Dim hdnIRNOControl, hidUsCodeControl, hdnDigitalPrintControl, hdnMobileNoControl, hdnEmailControl As HtmlInputHidden
        Dim rcptTxtControl, dateTxt2Control As HtmlInputText
        Dim updatePanel4Control As UpdatePanel
        Dim dateTxtControl As HtmlInputText
        Dim typeSelectControl As HtmlSelect
        Dim updatePanel3Control As UpdatePanel
        Dim hidDecimalCountControl As HtmlInputHidden
        Dim patientTxtControl As HtmlInputText
        Dim ipnHdnControl As HtmlInputHidden
        Dim sltnTxtControl, ptNameTxtControl As HtmlInputText
        Dim hidpastryallowControl, hidrecpdelallowControl, hidmcslnumControl, hidReasonControl, hidtransblockflagControl As HtmlInputHidden
        Dim btnresetcontrolsControl As HtmlInputButton
        Dim hdnUserShiftControl As HtmlInputHidden
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hdnIRNOControl = __BuildControlhdnIRNO()
        parser.AddParsedSubObject(hdnIRNOControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidDecimalCountControl = __BuildControlhidDecimalCount()
        parser.AddParsedSubObject(hidDecimalCountControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidpastryallowControl = __BuildControlhidpastryallow()
        parser.AddParsedSubObject(hidpastryallowControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidrecpdelallowControl = __BuildControlhidrecpdelallow()
        parser.AddParsedSubObject(hidrecpdelallowControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidmcslnumControl = __BuildControlHidmcslnum()
        parser.AddParsedSubObject(hidmcslnumControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidReasonControl = __BuildControlhidReason()
        parser.AddParsedSubObject(hidReasonControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidtransblockflagControl = __BuildControlhidtransblockflag()
        parser.AddParsedSubObject(hidtransblockflagControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        btnresetcontrolsControl = __BuildControlbtnresetcontrols()
        parser.AddParsedSubObject(btnresetcontrolsControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hdnUserShiftControl = __BuildControlhdnUserShift()
        parser.AddParsedSubObject(hdnUserShiftControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hidUsCodeControl = __BuildControlhidUsCode()
        parser.AddParsedSubObject(hidUsCodeControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hdnDigitalPrintControl = __BuildControlhdnDigitalPrint()
        parser.AddParsedSubObject(hdnDigitalPrintControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hdnMobileNoControl = __BuildControlhdnMobileNo()
        parser.AddParsedSubObject(hdnMobileNoControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        hdnEmailControl = __BuildControlhdnEmail()
        parser.AddParsedSubObject(hdnEmailControl)
        ' From here on, most separators are resource blocks. Their offset and length pairs follow
        ' on from each other, so they must stay in sync with the page resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76306, 585, True))
        rcptTxtControl = __BuildControlRcptTxt()
        parser.AddParsedSubObject(rcptTxtControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(76891, 296, True))
        dateTxt2Control = __BuildControlDateTxt2()
        parser.AddParsedSubObject(dateTxt2Control)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                              <td colspan=""3"" align=""center"">" & vbCrLf & "                                                    "))
        updatePanel4Control = __BuildControlUpdatePanel4()
        parser.AddParsedSubObject(updatePanel4Control)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77187, 431, True))
        dateTxtControl = __BuildControlDateTxt()
        parser.AddParsedSubObject(dateTxtControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77618, 287, True))
        typeSelectControl = __BuildControlTypeSelect()
        parser.AddParsedSubObject(typeSelectControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(77905, 311, True))
        ' Nesting UpdatePanel3 here means a refresh of UpdatePanelTop also re-renders it, while
        ' UpdatePanel3's own triggers can refresh it alone.
        updatePanel3Control = __BuildControlUpdatePanel3()
        parser.AddParsedSubObject(updatePanel3Control)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78216, 497, True))
        patientTxtControl = __BuildControlPatientTxt()
        parser.AddParsedSubObject(patientTxtControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        ipnHdnControl = __BuildControlIpnHdn()
        parser.AddParsedSubObject(ipnHdnControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78713, 311, True))
        sltnTxtControl = __BuildControlSltnTxt()
        parser.AddParsedSubObject(sltnTxtControl)
        ' No separator is added between SltnTxt and PTNameTxt, so they sit next to each other in
        ' the markup.
        ptNameTxtControl = __BuildControlPTNameTxt()
        parser.AddParsedSubObject(ptNameTxtControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79024, 328, True))
    End Sub

    ''' <summary>
    ''' Creates the SaveBtnsvr click trigger for UpdatePanelTop. It is a separate instance from the
    ''' triggers that other panels use for the same button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "SaveBtnsvr"
        trigger.EventName = "click"
        result = trigger
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal triggers As UpdatePanelTriggerCollection)
        Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control22()
        triggers.Add(saveTrigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanelTop with content from __BuildControl__control9 and one SaveBtnsvr
    ''' trigger.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelTop() As UpdatePanel
        Dim result As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanelTop = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
        panel.ID = "UpdatePanelTop"
        ' The style is applied only when the panel object exposes IAttributeAccessor. The TypeOf
        ' test keeps DirectCast from throwing InvalidCastException when it does not.
        If TypeOf panel Is IAttributeAccessor Then DirectCast(panel, IAttributeAccessor).SetAttribute("style", "width: 100%;height: 100%; box-sizing:border-box;")
        __BuildControl__control21(panel.Triggers)
        result = panel
        Return result
    End Function

    ''' <summary>
    ''' admfrom is a read-only date field whose focus handler calls NewCal with 'admfrom' and
    ''' 'ddmmyyyy'. The literal ID inside the script must match newControl.ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControladmfrom() As HtmlInputText
        Dim result As HtmlInputText
        Dim newControl As New HtmlInputText()
        admfrom = newControl
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "text")
        newControl.ID = "admfrom"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        DirectCast(newControl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('admfrom','ddmmyyyy')")
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' admto mirrors admfrom. Its onfocus script names 'admto', so the script and the ID must
    ''' change together.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControladmto() As HtmlInputText
        Dim result As HtmlInputText
        Dim newControl As New HtmlInputText()
        admto = newControl
        DirectCast(newControl, IAttributeAccessor).SetAttribute("type", "text")
        newControl.ID = "admto"
        DirectCast(newControl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        DirectCast(newControl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('admto','ddmmyyyy')")
        result = newControl
        Return result
    End Function

    ''' <summary>
    ''' This template content is one resource-based markup block with no server controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(79352, 1668, True))
    End Sub

    ''' <summary>
    ''' Builds the first-cell literal of each repeater row: two static strings around one bound
    ''' slot, with a 15% wide cell. The slot is filled by __DataBind__control26.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As DataBoundLiteralControl
        Dim result As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                    <body>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""width: 15%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control26
        result = literal
        Return result
    End Function

    ''' <summary>
    ''' Runs when the repeater item data-binds. Option Strict On rules out late binding, so the
    ''' field is read through DataBinder.Eval. The DirectCast requires the control to sit inside a
    ''' RepeaterItem.
    ''' </summary>
    Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        ' The 12-hour "hh" with "tt" renders 13:05:09 as 01:05:09 PM in an English culture. A null
        ' or DBNull DMD_DATE gives an empty string, and "/" follows the current culture's date
        ' separator.
        literal.SetDataBoundString(0, Convert.ToString(DataBinder.Eval(item.DataItem, "DMD_DATE", "{0:dd/MM/yyyy hh:mm:ss tt}"), CultureInfo.CurrentCulture))
    End Sub

End Class
End Namespace
