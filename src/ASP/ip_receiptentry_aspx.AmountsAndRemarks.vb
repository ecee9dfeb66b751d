Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ip_receiptentry_aspx
    Inherits Global.IP_ReceiptEntry

    ''' <summary>
    ''' Builds one AsyncPostBackTrigger through __BuildControl__control46 and adds it to the
    ''' collection passed in. __BuildControlUpdatePanel2 passes UpdatePanel2's Triggers, so the
    ''' trigger belongs to that panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal triggers As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control46()
        triggers.Add(trigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel2 and stores it in the page field first, so page code that reads
    ''' UpdatePanel2 gets this instance. The panel's content is not built here:
    ''' __BuildControl__control35 runs only when the panel instantiates its ContentTemplate, so
    ''' controls inside the template stay Nothing until then.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel2 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control35))
        ctrl.ID = "UpdatePanel2"
        __BuildControl__control45(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates BillamntTxt, a right-aligned, read-only text input that starts at "0". The page
    ''' field is assigned before any property is set, so page code and this builder share the same
    ''' instance.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBillamntTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        BillamntTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "BillamntTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float: right;")
        ' The readonly attribute blocks typing in the browser. Unlike disabled, it still lets the
        ' value post back, so the server can read whatever client script writes into the box.
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' Gives any numeric parse of the posted value a valid starting number rather than an empty
        ' string.
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' VatTxt follows the BillamntTxt pattern: read-only, right-aligned, initial value "0". Its
    ''' style string lacks the space after "float:", which CSS ignores.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlVatTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        VatTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "VatTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' CesTxt uses the same read-only, right-aligned, "0"-initialised setup as VatTxt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCesTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CesTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CesTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' AdvStldTxt is another read-only display box with the shared style and a starting value of
    ''' "0".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAdvStldTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        AdvStldTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "AdvStldTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' PtntTxt uses the same read-only setup. Its value can change only through script or server
    ''' code, never through typing.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPtntTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        PtntTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "PtntTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' CrAdvStldTxt follows the same pattern. It is placed in its own cell after PtntTxt in
    ''' __BuildControl__control47.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCrAdvStldTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CrAdvStldTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CrAdvStldTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' CrdtAmntTxt is the last input before the second resource-based markup block in
    ''' __BuildControl__control47.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCrdtAmntTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CrdtAmntTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CrdtAmntTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' DisVouTxt is the first input after that resource block and is set up like the others:
    ''' read-only, right-aligned, "0".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDisVouTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        DisVouTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "DisVouTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' VatClctdTxt is read-only and starts at "0", like every amount box in this template except
    ''' CncsnTxt.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlVatClctdTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        VatClctdTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "VatClctdTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' CesscltdTxt is read-only with the shared right-aligned style and an initial "0".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCesscltdTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CesscltdTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CesscltdTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' RcvdAmntTxt is read-only in the browser, so its value changes only through client script or
    ''' server code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRcvdAmntTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        RcvdAmntTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "RcvdAmntTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' BlncTxt is the last read-only amount box of the group. It also starts at "0".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBlncTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        BlncTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "BlncTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0"
        Return ctrl
    End Function

    ''' <summary>
    ''' CncsnTxt is the only amount box here without readonly, so the user can type into it. The
    ''' onkeypress handler's return value decides whether each key is kept, because returning false
    ''' from onkeypress cancels the keystroke in the browser.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCncsnTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CncsnTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "CncsnTxt"
        ' MaxLength renders as the HTML maxlength attribute. The browser enforces it while typing,
        ' but nothing here limits the length of the posted value on the server.
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right;width:90%;float:right;")
        ' Starts at "0" like the read-only boxes, so the typed value replaces a number rather than
        ' an empty field.
        ctrl.Value = "0"
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        Return ctrl
    End Function

    ''' <summary>
    ''' PannmbrTxt is an editable input with no initial value and no keypress filter, limited to 10
    ''' characters in the browser. Its style has no text-align, so it is left-aligned, unlike the
    ''' amount boxes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPannmbrTxt() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        PannmbrTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%;float:right;")
        ctrl.ID = "PannmbrTxt"
        ctrl.MaxLength = 10
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills UpdatePanelAmount's content template. The order of AddParsedSubObject calls is the
    ''' order of the rendered HTML, so moving a call moves its input into a different cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' CreateResourceBasedLiteralControl takes an offset and a length into the page's embedded
        ' string resource. Each pair must match that resource exactly, or the surrounding markup
        ' is cut at the wrong place.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(82664, 1329, True))
        Dim billAmountText As HtmlInputText = __BuildControlBillamntTxt()
        parser.AddParsedSubObject(billAmountText)
        ' Each of these literals closes the current td and opens the next, which gives every input
        ' its own cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim vatText As HtmlInputText = __BuildControlVatTxt()
        parser.AddParsedSubObject(vatText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim cessText As HtmlInputText = __BuildControlCesTxt()
        parser.AddParsedSubObject(cessText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim advanceSettledText As HtmlInputText = __BuildControlAdvStldTxt()
        parser.AddParsedSubObject(advanceSettledText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim patientText As HtmlInputText = __BuildControlPtntTxt()
        parser.AddParsedSubObject(patientText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim creditAdvanceSettledText As HtmlInputText = __BuildControlCrAdvStldTxt()
        parser.AddParsedSubObject(creditAdvanceSettledText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim creditAmountText As HtmlInputText = __BuildControlCrdtAmntTxt()
        parser.AddParsedSubObject(creditAmountText)
        ' A resource-based block, rather than the simple cell break, separates CrdtAmntTxt from
        ' DisVouTxt.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(83993, 1257, True))
        Dim discountVoucherText As HtmlInputText = __BuildControlDisVouTxt()
        parser.AddParsedSubObject(discountVoucherText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim vatCollectedText As HtmlInputText = __BuildControlVatClctdTxt()
        parser.AddParsedSubObject(vatCollectedText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim cessCollectedText As HtmlInputText = __BuildControlCesscltdTxt()
        parser.AddParsedSubObject(cessCollectedText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim receivedAmountText As HtmlInputText = __BuildControlRcvdAmntTxt()
        parser.AddParsedSubObject(receivedAmountText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim balanceText As HtmlInputText = __BuildControlBlncTxt()
        parser.AddParsedSubObject(balanceText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim concessionText As HtmlInputText = __BuildControlCncsnTxt()
        parser.AddParsedSubObject(concessionText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    "))
        Dim panNumberText As HtmlInputText = __BuildControlPannmbrTxt()
        parser.AddParsedSubObject(panNumberText)
        ' The closing resource block follows PannmbrTxt, the last input of this template.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85250, 373, True))
    End Sub

    ''' <summary>
    ''' Creates a trigger for the control whose ID is "SaveBtnsvr". The ID is resolved by string at
    ''' run time, so renaming that control without changing this string breaks the lookup. EventName
    ''' names the event that starts the async postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "SaveBtnsvr"
        trigger.EventName = "click"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds the single SaveBtnsvr trigger to the collection passed in, which is
    ''' UpdatePanelAmount's.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal triggers As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control49()
        triggers.Add(trigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanelAmount, whose content comes from __BuildControl__control47. It refreshes
    ''' on the async postback raised by SaveBtnsvr's click, so the amount boxes can be rewritten
    ''' without a full page reload.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelAmount() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanelAmount = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control47))
        ctrl.ID = "UpdatePanelAmount"
        __BuildControl__control48(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' RmrksTxt is a textarea. Its maxlength of 450 is enforced only by the browser, and
    ''' resize:none keeps the 30px height fixed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRmrksTxt() As HtmlTextArea
        Dim ctrl As New HtmlTextArea()
        RmrksTxt = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "450")
        ctrl.ID = "RmrksTxt"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 30px;resize:none;")
        Return ctrl
    End Function

    ''' <summary>
    ''' AuthoritySelect starts disabled. Browsers do not submit disabled fields, so while it stays
    ''' disabled its selection never reaches the server; Disabled has to be cleared, on the client
    ''' or the server, for a choice to post.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAuthoritySelect() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        AuthoritySelect = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "AuthoritySelect"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return ctrl
    End Function

    ''' <summary>
    ''' CategorySelect is set up like AuthoritySelect: disabled, 200px wide, class "Mandatory". The
    ''' same rule about disabled fields not posting applies.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlCategorySelect() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        CategorySelect = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "CategorySelect"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return ctrl
    End Function

    ''' <summary>
    ''' BankSelect has the same disabled, 200px, "Mandatory" setup. Its value also posts only after
    ''' it is enabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBankSelect() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        BankSelect = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "BankSelect"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px")
        ctrl.Disabled = True
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds UpdatePanelRemarks' content in render order: resource markup, RmrksTxt, then
    ''' AuthoritySelect, CategorySelect and BankSelect, each preceded by its own resource block.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(85623, 483, True))
        Dim remarksText As HtmlTextArea = __BuildControlRmrksTxt()
        parser.AddParsedSubObject(remarksText)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86106, 389, True))
        Dim authorityList As HtmlSelect = __BuildControlAuthoritySelect()
        parser.AddParsedSubObject(authorityList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86495, 341, True))
        Dim categoryList As HtmlSelect = __BuildControlCategorySelect()
        parser.AddParsedSubObject(categoryList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86836, 293, True))
        Dim bankList As HtmlSelect = __BuildControlBankSelect()
        parser.AddParsedSubObject(bankList)
        ' Closes td, tr, tbody, table and div. The markup opened earlier in this template must
        ' contain the matching opening tags, so changing the resource offsets without this text
        ' leaves unbalanced HTML.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Creates a separate trigger object for the SaveBtnsvr click. Each panel needs its own
    ''' instance, because a trigger is owned by the one collection it is added to.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "SaveBtnsvr"
        trigger.EventName = "click"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds that trigger to UpdatePanelRemarks' collection.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal triggers As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control52()
        triggers.Add(trigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanelRemarks. It uses the same SaveBtnsvr click as UpdatePanelAmount and
    ''' UpdatePanelTop, so one save postback can update all three regions.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelRemarks() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanelRemarks = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control50))
        ctrl.ID = "UpdatePanelRemarks"
        __BuildControl__control51(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' searchfrom is a read-only date field. Focusing it calls the client NewCal function with the
    ''' field's own ID and the pattern 'ddmmyyyy', so the ID in that script string must stay equal
    ''' to ctrl.ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlsearchfrom() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        searchfrom = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "searchfrom"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('searchfrom','ddmmyyyy')")
        Return ctrl
    End Function

    ''' <summary>
    ''' searchto mirrors searchfrom. It sets the attributes before the ID, which makes no difference
    ''' because the onfocus script names 'searchto' literally.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlsearchto() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        searchto = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('searchto','ddmmyyyy')")
        ctrl.ID = "searchto"
        Return ctrl
    End Function

    ''' <summary>
    ''' This template content is a single resource-based markup block with no server controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87129, 2052, True))
    End Sub

    ''' <summary>
    ''' Builds a literal for each repeater item. DataBoundLiteralControl(2, 1) holds two static
    ''' strings and one data-bound slot, rendered as static 0, bound 0, static 1. The bound slot is
    ''' filled by __DataBind__control56 during data binding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                    <body>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""width: 6%;"">" & vbCrLf & "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control56
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs on DataBinding for each repeater item. BindingContainer must be a RepeaterItem, so this
    ''' control works only inside a Repeater template; anywhere else the cast throws
    ''' InvalidCastException.
    ''' </summary>
    Public Sub __DataBind__control56(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(target.BindingContainer, RepeaterItem)
        ' DataItem("IR_NO") is a late-bound default-property call, which compiles because this
        ' file does not turn Option Strict on. Convert.ToString turns Nothing or DBNull into an
        ' empty string, so a missing IR_NO renders as an empty cell.
        target.SetDataBoundString(0, Convert.ToString(item.DataItem("IR_NO"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Adds a hidden input with ID "IrnoSRCHHidden" to each repeater item. RepeaterItem is a naming
    ''' container, so the same ID repeats in every row without clashing, and each row gets a
    ''' distinct client ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "IrnoSRCHHidden"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control57
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies the item's IR_NO into the hidden field. This is the same value the literal from
    ''' __DataBind__control56 shows, so it can be read back from the row on postback.
    ''' </summary>
    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(item.DataItem("IR_NO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' This literal closes the first cell and opens a 12% wide cell. Its bound slot receives the
    ''' formatted IRD_DATE.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 12%;"">" & vbCrLf & "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control58
        Return ctrl
    End Function

    ''' <summary>
    ''' DataBinder.Eval with a format string uses String.Format. "hh" is the 12-hour hour and "tt"
    ''' the AM/PM designator, so 13:05:09 shows as 01:05:09 PM in an English culture. The "/" in the
    ''' pattern is the current culture's date separator, not a fixed slash.
    ''' </summary>
    Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(DataBinder.Eval(item.DataItem, "IRD_DATE", "{0:dd/MM/yyyy hh:mm:ss tt}"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Adds a hidden input with ID "DateIrdSRCHHidden" to each repeater item. It holds the date
    ''' part of IRD_DATE only.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "DateIrdSRCHHidden"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control59
        Return ctrl
    End Function

    ''' <summary>
    ''' Uses "{0:dd/MM/yyyy}", so the hidden value has no time, unlike the visible cell. Code that
    ''' parses this value must expect the day before the month.
    ''' </summary>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(DataBinder.Eval(item.DataItem, "IRD_DATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' This literal closes the previous cell and opens an 8% wide cell. Its bound text is set by
    ''' __DataBind__control60 when the item data-binds.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control60
        Return ctrl
    End Function
End Class
End Namespace
