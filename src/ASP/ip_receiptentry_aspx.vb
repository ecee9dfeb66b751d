' Builds the receipt-entry page's control tree and renders its head, including a long client
' script that ties browser events to hidden server buttons. The constructor sets the page path
' and, once per process, loads the page's string resource and file dependencies into shared state.
' __BuildControl__control2 assembles the head from the meta, title and stylesheet builders, then
' hands rendering to __Render__control2. That renderer interleaves the head's children with slices
' of the string resource, control ClientIDs and encoded request values. The builders for named
' controls each create one control, store it in the page's matching field and set its ID and
' attributes.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class ip_receiptentry_aspx
        Inherits Global.IP_ReceiptEntry
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of the page. The first constructor run loads the shared
        ''' resource and dependency values and then sets this flag, so later instances skip that
        ''' work.
        ''' </summary>
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Set on every instance, outside the first-run block, because it is a per-instance
            ' property rather than shared state.
            Me.AppRelativeVirtualPath = "~/IP/ReceiptEntry.aspx"
            If Not __initialized Then
                ' The head renderer slices this resource by offset and length through
                ' WriteUTF8ResourceString, so it must be loaded before any instance renders.
                __stringResource = Me.ReadStringResource()
                ' A VB array bound of 1 is the upper index, so this declares two slots: 0 for the
                ' markup file and 1 for the code-behind.
                Dim dependencies(1) As String
                dependencies(0) = "~/IP/ReceiptEntry.aspx"
                dependencies(1) = "~/IP/ReceiptEntry.aspx.vb"
                ' The wrapped list is kept in shared state and reused by every later instance
                ' instead of being rebuilt.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' The flag is set only after both shared values have been assigned.
                __initialized = True
            End If
            ' Runs on every construction, independent of the first-run flag, so each request gets
            ' this script timeout value.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means page event methods are not bound by their names, so a handler runs
        ''' only if it is attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            ' The maximum-scale of 1.0 and user-scalable=0 together stop the user from zooming the
            ' page on mobile browsers.
            Dim meta As HtmlMeta = New HtmlMeta()
            meta.Content = "width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0"
            meta.Name = "viewport"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim title As HtmlTitle = New HtmlTitle()
            ' The title text is added as a literal child through the parser accessor, just as
            ' markup content would be.
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("IP Receipt Entry"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            ' The relative hrefs resolve from the page's ~/IP/ folder, so ../CSS points at the
            ' site-level CSS folder.
            link.Href = "../CSS/EMRStyle.css"
            ' rel and type have no typed properties here, so they are set as raw attributes
            ' through IAttributeAccessor.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' The head is created with the id "head". Its children are read by position in
            ' __Render__control2.
            Dim head As HtmlHead = New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim title As HtmlTitle
            Dim styleLink, recordLink, jqueryUiLink, paginationLink As HtmlLink
            ' The order of the AddParsedSubObject calls fixes the child indices the renderer uses:
            ' 0 meta, 1 title, 2 EMRStyle, 3 EMRPatientRecord, 4 jQuery UI css, 5 pagination css.
            ' Reordering or inserting a child here means the renderer's indices must change to
            ' match.
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(meta)
            title = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            styleLink = __BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            recordLink = __BuildControl__control6()
            parser.AddParsedSubObject(recordLink)
            jqueryUiLink = __BuildControl__control7()
            parser.AddParsedSubObject(jqueryUiLink)
            paginationLink = __BuildControl__control8()
            parser.AddParsedSubObject(paginationLink)
            ' The delegate replaces default child rendering, so script text that is not a control
            ' can be written between the children.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return head
        End Function

        ''' <summary>
        ''' Writes the first four head children, then a resource slice, the jQuery UI link, the
        ''' dataTables script tags and the pagination link, and then the page script. The script is
        ''' built from resource slices with ClientIDs and encoded request values spliced in.
        ''' </summary>
        Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            ' The resource slices are contiguous. Each start equals the previous start plus its
            ' length: 0+349 gives 349, and 349+4329 gives 4678, the next start used below.
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(4).RenderControl(__w)
            ' These script tags are written as raw text rather than controls, so they do not
            ' appear in Controls and do not shift the indices.
            __w.Write(vbCrLf & "    " & vbCrLf & "    <script src=""../jqueryui/js/jquery.dataTables.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../jqueryui/js/jquery-DT-pagination.js"" type=""text/javascript""></script>" & vbCrLf & "   " & vbCrLf & "    ")
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 4329, True)
            ' The ClientID is written straight after a "$('#" fragment to complete a jQuery id
            ' selector. It can differ from the ID when a naming container prefixes it.
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 4678, 2021, True)
            ' The Request indexer searches the query string, form, cookies and server variables.
            ' JavaScriptStringEncode escapes quotes, backslashes and line breaks so the value
            ' stays inside the single-quoted literal that is compared with "Collection". On a
            ' match, the script closes the parent window's CallingPageDiv1 dialog.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("callingfrom")))
            __w.Write("' == ""Collection"") {" & vbCrLf & vbCrLf & "                    window.parent.$('#CallingPageDiv1').dialog('close');" & vbCrLf & vbCrLf & vbCrLf & "                }" & vbCrLf & vbCrLf & "                if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            ' The "from" value is compared with "payallocpending". The selector written next
            ' follows a "//", so that statement is a JavaScript line comment and does not run.
            __w.Write("' == ""payallocpending"") {" & vbCrLf & vbCrLf & "                    //       $('#")
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 6699, 359, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 7058, 918, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 7976, 316, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 8292, 725, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("callingfrom")))
            ' The offset continues the chain: 8292+725 gives 9017.
            Me.WriteUTF8ResourceString(__w, 9017, 7098, True)
            __w.Write(Loadsearch.ClientID)
            Me.WriteUTF8ResourceString(__w, 16115, 390, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("callingfrom")))
            __w.Write("' == ""Collection"") {" & vbCrLf & vbCrLf & "                    window.parent.$('#CallingPageDiv1').dialog('close');" & vbCrLf & "                }" & vbCrLf & vbCrLf & "                if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            Me.WriteUTF8ResourceString(__w, 16505, 364, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 16869, 712, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 17581, 981, True)
            ' The ClientID completes a selector that clicks the hidden LoadIPAdmiss button.
            ' preventDefault then stops the original event's default action.
            __w.Write(LoadIPAdmiss.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "                e.preventDefault();" & vbCrLf & "            });" & vbCrLf & vbCrLf & "            $('body').on('change', '#advfrom,#advto', '', function (e) {" & vbCrLf & "                $('#")
            ' Changing either #advfrom or #advto clicks the hidden LoadIPAdvance button, so a new
            ' date range triggers a server reload.
            __w.Write(LoadIPAdvance.ClientID)
            __w.Write("').trigger(""click"");" & vbCrLf & "                e.preventDefault();" & vbCrLf & "            });" & vbCrLf & vbCrLf & "            $('body').on('change', '#searchfrom,#searchto', '', function (e) {" & vbCrLf & "                $('#")
            ' Changing either #searchfrom or #searchto clicks the control whose ClientID is
            ' written here.
            __w.Write(Loadsearch.ClientID)
            ' The "A" tested here is the Advance option's value in TypeSelect. With that
            ' selection, clicking #BillBtn fires LoadIPAdvance, and the script slice that follows
            ' goes on to LoadIPAdmiss.
            __w.Write("').trigger(""click"");" & vbCrLf & "                e.preventDefault();" & vbCrLf & "            });" & vbCrLf & vbCrLf & vbCrLf & "            $('body').on('click', '#BillBtn', '', function (e) {" & vbCrLf & "                if (window.$('#TypeSelect').val() == ""A"") {" & vbCrLf & "                    $('#")
            __w.Write(LoadIPAdvance.ClientID)
            Me.WriteUTF8ResourceString(__w, 18562, 313, True)
            __w.Write(LoadIPAdmiss.ClientID)
            Me.WriteUTF8ResourceString(__w, 18875, 1857, True)
            ' BillDetailsBtn is referenced three times in the script below. Each reference targets
            ' the same hidden button built in __BuildControlBillDetailsBtn.
            __w.Write(BillDetailsBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 20732, 974, True)
            __w.Write(BillDetailsBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 21706, 821, True)
            __w.Write(BillDetailsBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 22527, 1221, True)
            __w.Write(SearchLoad.ClientID)
            ' This is the longest single slice. It starts at 23748, which is 22527+1221, keeping
            ' the chain unbroken.
            Me.WriteUTF8ResourceString(__w, 23748, 29648, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            __w.Write("' == ""payallocpending"") {" & vbCrLf & "                                $('#")
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 53396, 407, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 53803, 456, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            Me.WriteUTF8ResourceString(__w, 54259, 431, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("callingfrom")))
            Me.WriteUTF8ResourceString(__w, 54690, 2534, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            __w.Write("' == ""payallocpending"") {" & vbCrLf & "                                    $('#")
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 57224, 435, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 57659, 407, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("from")))
            Me.WriteUTF8ResourceString(__w, 58066, 451, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("callingfrom")))
            Me.WriteUTF8ResourceString(__w, 58517, 11404, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 69921, 425, True)
            __w.Write(deltrackloBtn.ClientID)
            Me.WriteUTF8ResourceString(__w, 70346, 844, True)
            ' The Sendpassreq and DeleteBtnSvr ClientIDs are the last control references spliced
            ' into the script.
            __w.Write(Sendpassreq.ClientID)
            Me.WriteUTF8ResourceString(__w, 71190, 2415, True)
            __w.Write(DeleteBtnSvr.ClientID)
            ' The final slice ends at 73605+2701 = 76306, so the string resource must reach at
            ' least that far for rendering to complete.
            Me.WriteUTF8ResourceString(__w, 73605, 2701, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ' The field is assigned before the ID is set, so the code-behind's ScriptManager1
            ' refers to this instance. UpdatePanel4 depends on a ScriptManager being present on
            ' the page.
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpassptno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            passptno = ctrl
            ' The type and readonly attributes are set as raw attributes, so the browser blocks
            ' typing into the box while the server can still set its value.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "passptno"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:200px")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpassptname() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            passptname = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "passptname"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:200px")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpassremarks() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            passremarks = ctrl
            ' A textarea has no type attribute in HTML. This one is emitted as a plain attribute
            ' as it stands.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:200px")
            ' maxlength is emitted as a plain attribute, so any limit of 150 characters is applied
            ' by the browser. Rows and Cols set the visible size.
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "150")
            ctrl.ID = "passremarks"
            ctrl.Rows = 3
            ctrl.Cols = 20
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnIRNO() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnIRNO = ctrl
            ' TemplateControl ties the control to this page as its owning template. Each hidden
            ' input below follows the same pattern.
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The hidden inputs carry values between server code and page script through the
            ' posted form, with each one found by its ID.
            ctrl.ID = "hdnIRNO"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidDecimalCount() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidDecimalCount = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDecimalCount"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidpastryallow() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidpastryallow = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidpastryallow"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidrecpdelallow() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidrecpdelallow = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidrecpdelallow"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHidmcslnum() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Hidmcslnum = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "Hidmcslnum"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidReason() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidReason = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidReason"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidtransblockflag() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidtransblockflag = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidtransblockflag"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnresetcontrols() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnresetcontrols = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ' This button is hidden by an inline style, unlike the server buttons below, which use
            ' the "hide" class.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
            ctrl.ID = "btnresetcontrols"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnUserShift() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnUserShift = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnUserShift"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidUsCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidUsCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidUsCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnDigitalPrint() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDigitalPrint = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDigitalPrint"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnMobileNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnMobileNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMobileNo"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnEmail() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnEmail = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnEmail"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRcptTxt() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            RcptTxt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "RcptTxt"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDateTxt2() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            DateTxt2 = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "DateTxt2"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcancelLBL() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            cancelLBL = ctrl
            ctrl.TemplateControl = Me
            ' The label starts hidden through display:none, so the red "Cancelled" text shows only
            ' after something changes its style.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Red; font-size: 16px; font-weight: bold; display: none")
            ctrl.ID = "cancelLBL"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Cancelled"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(__ctrl As Control)
            Dim label As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            label = __BuildControlcancelLBL()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel4() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel4 = ctrl
            ctrl.TemplateControl = Me
            ' Because the content comes from a template, cancelLBL exists only once the panel
            ' instantiates it. The panel's content is what an UpdatePanel refreshes on a partial
            ' postback.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            ctrl.ID = "UpdatePanel4"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDateTxt() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            DateTxt = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "DateTxt"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ' Clicking the read-only box calls NewCal with the literal id 'DateTxt' and a ddmmyyyy
            ' format, so dates are picked rather than typed.
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('DateTxt', 'ddmmyyyy')")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As ListItem = New ListItem()
            ' Cash is the first option. A browser select with no selected option shows the first
            ' one, so Cash is the default.
            item.Value = "C"
            item.Text = "Cash"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "R"
            item.Text = "Credit"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTypeSelect() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            TypeSelect = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "TypeSelect"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 155px")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' The items are added in order Cash, Credit, Advance, and that order is the order
            ' shown in the drop-down list.
            Dim cashItem As ListItem = __BuildControl__control11()
            Dim creditItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(cashItem)
            creditItem = __BuildControl__control12()
            parser.AddParsedSubObject(creditItem)
            ' The advance ("A") the page script, the advance list and the code-behind's refund path use.
            parser.AddParsedSubObject(New ListItem("Advance", "A"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBillTxt() As TextBox
            Dim ctrl As TextBox = New TextBox()
            BillTxt = ctrl
            ctrl.TemplateControl = Me
            ' The skin is applied before ID, style and CssClass are set, so these explicit
            ' settings override any matching skin values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BillTxt"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 34%;")
            ' The keypress handler passes each key to NumbersOnly and cancels it when that returns
            ' false. MaxLength 6 caps the bill number's length in the browser.
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ctrl.CssClass = "Mandatory"
            ctrl.MaxLength = 6
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBillDetailsBtn() As Button
            Dim ctrl As Button = New Button()
            BillDetailsBtn = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BillDetailsBtn"
            ctrl.Text = "Button"
            ' The "hide" class keeps this button out of view, so its "Button" text is never seen.
            ' The page script clicks it by ClientID instead.
            ctrl.CssClass = "hide"
            ' With UseSubmitBehavior False, the button renders as a plain button whose onclick
            ' calls the page's postback script. A scripted trigger("click") therefore posts back
            ' and raises the button's server click.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLoadIPAdmiss() As Button
            Dim ctrl As Button = New Button()
            LoadIPAdmiss = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LoadIPAdmiss"
            ' LoadIPAdmiss is hidden the same way. The head script clicks it from the BillBtn
            ' handler and from a change handler.
            ctrl.CssClass = "hide"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLoadIPAdvance() As Button
            Dim ctrl As Button = New Button()
            LoadIPAdvance = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LoadIPAdvance"
            ' LoadIPAdvance is clicked by the script when #advfrom or #advto changes, and when
            ' BillBtn is clicked with TypeSelect set to "A".
            ctrl.CssClass = "hide"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchLoad() As Button
            Dim ctrl As Button = New Button()
            SearchLoad = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SearchLoad"
            ' SearchLoad is hidden and does not submit on its own. The head script reaches it
            ' through its ClientID.
            ctrl.CssClass = "hide"
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

    End Class

End Namespace
