Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ip_receiptentry_aspx
    Inherits Global.IP_ReceiptEntry

    ''' <summary>
    ''' Builds the hidden input that carries a bill row's date. __BuildControl__control25 calls it
    ''' each time the item template of rptsearchbill is instantiated, so every repeater row gets its
    ''' own copy.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control27() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' The same ID repeats in every row. RepeaterItem is a naming container, so the rendered
        ' names stay unique per row, and server code finds one row's copy with that item's
        ' FindControl("Date1Hidden").
        hidden.ID = "Date1Hidden"
        ' The value is filled in only when the row is data-bound, not when the control is built.
        ' Rows recreated without a DataBind keep whatever value they are given later.
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control27
        Return hidden
    End Function

    ''' <summary>
    ''' Runs during the row's DataBind. It reads DMD_DATE from the row's data item and stores it as
    ''' text in the dd/MM/yyyy pattern: two-digit day, two-digit month and four-digit year.
    ''' </summary>
    Public Sub __DataBinding__control27(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        ' BindingContainer is the RepeaterItem because the control sits directly in the item
        ' template. Moving it inside another naming container in that template would make this
        ' cast throw InvalidCastException.
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        ' DataBinder.Eval formats through String.Format under the current culture, so the "/" in
        ' the pattern becomes that culture's date separator. A null or DBNull date yields empty
        ' text instead of an exception.
        hidden.Value = Convert.ToString(DataBinder.Eval(item.DataItem, "DMD_DATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that closes the date cell and opens the 8% bill-number cell. With
    ''' DataBoundLiteralControl(2, 1) the output is static fragment 0, then bound value 0, then
    ''' static fragment 1, so the static count must stay one above the bound count.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control28() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control28
        Return literal
    End Function

    ''' <summary>
    ''' Fills the single bound slot with DM_NO, HTML-encoded so that characters such as &lt; or
    ''' &amp; in the value cannot break the surrounding table markup.
    ''' </summary>
    Public Sub __DataBind__control28(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        ' item.DataItem("DM_NO") is a late-bound default-indexer call. The data item must expose
        ' an indexer taking a column name, as a DataRowView does, and a missing column fails at
        ' run time rather than at compile time.
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("DM_NO"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds the per-row Billnohidden input, which gives server code the bill number of each row
    ''' apart from the encoded display text.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control29() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "Billnohidden"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control29
        Return hidden
    End Function

    Public Sub __DataBinding__control29(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        ' Same DM_NO value as the visible cell, but written to the input's Value without
        ' HtmlEncode.
        hidden.Value = Convert.ToString(item.DataItem("DM_NO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal for the five middle cells of a bill row. DataBoundLiteralControl(6, 5)
    ''' interleaves six static fragments with five bound values: fragment n is written before value
    ''' n, and fragment 5 ends the run after value 4.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control30() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(6, 5)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 11%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 11%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(2, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 30%;"">" & vbCrLf & "                                                                ")
        ' Fragment 3 opens the 15% right-aligned cell, so the formatted amount in slot 3 lines up
        ' on its right edge.
        literal.SetStaticString(3, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 15%; text-align: right"">" & vbCrLf & "                                                             " & vbCrLf & "                                                               ")
        literal.SetStaticString(4, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%; text-align: center"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(5, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control30
        Return literal
    End Function

    ''' <summary>
    ''' The SetDataBoundString index decides which cell each column lands in: 0 is IP_NO, 1 is
    ''' PT_NO, 2 is PTC_PTNAME, 3 is DMN_NETAMT and 4 is dmccacr. Swapping two indexes moves values
    ''' between cells without raising any error.
    ''' </summary>
    Public Sub __DataBind__control30(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("IP_NO"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
        ' The number of decimals comes from hidDecimalCount, trimmed and converted with CInt on
        ' every row, and a non-numeric value there throws InvalidCastException during the bind.
        ' With a count of 2, an amount of 1234.5 renders as 1234.50. TriState.False turns off
        ' digit grouping, so no thousands separator appears, while the leading zero and the style
        ' for negatives follow regional defaults.
        literal.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(FormatNumber(item.DataItem("DMN_NETAMT"), CInt(hidDecimalCount.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("dmccacr"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds the per-row DmcTypeHidden input. The visible cell reads the key "dmccacr" while this
    ''' input reads "DMC_CACR", and these are different keys, so the data item must supply both.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control31() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "DmcTypeHidden"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control31
        Return hidden
    End Function

    Public Sub __DataBinding__control31(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(item.DataItem("DMC_CACR"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template for rptsearchbill, run once per data row when the repeater binds. It adds
    ''' controls in render order: date literal, Date1Hidden, bill-number literal, Billnohidden,
    ''' detail literal, DmcTypeHidden and a closing literal. Each literal's static text closes the
    ''' previous cell and opens the next, so reordering these calls or inserting a control between
    ''' them breaks the row's td/tr nesting.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control25(__ctrl As Control)
        Dim dateLiteral As DataBoundLiteralControl = __BuildControl__control26()
        Dim dateHidden As HtmlInputHidden
        Dim billNoLiteral As DataBoundLiteralControl
        Dim billNoHidden As HtmlInputHidden
        Dim detailLiteral As DataBoundLiteralControl
        Dim typeHidden As HtmlInputHidden
        ' __ctrl is the container the template is instantiated into. Adding through
        ' IParserAccessor appends children in the same way parsed markup would, so the order of
        ' the calls is the render order.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(dateLiteral)
        dateHidden = __BuildControl__control27()
        parser.AddParsedSubObject(dateHidden)
        billNoLiteral = __BuildControl__control28()
        parser.AddParsedSubObject(billNoLiteral)
        billNoHidden = __BuildControl__control29()
        parser.AddParsedSubObject(billNoHidden)
        detailLiteral = __BuildControl__control30()
        parser.AddParsedSubObject(detailLiteral)
        typeHidden = __BuildControl__control31()
        parser.AddParsedSubObject(typeHidden)
        ' Closes the last cell, the row and the body element for this item. Without it, the next
        ' row's markup would open inside this one.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    </body>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Footer template for rptsearchbill. It emits only the closing table tag, which balances the
    ''' table the rows are rendered inside.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control32(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Creates rptsearchbill and stores it in the page field before configuring it, so page code
    ''' can reach the repeater by that field. The templates are only builders: no row controls exist
    ''' until DataBind runs with a data source, and an empty source renders just the header and
    ''' footer.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlrptsearchbill() As Repeater
        Dim repeater As Repeater = New Repeater()
        rptsearchbill = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
        repeater.ID = "rptsearchbill"
        Return repeater
    End Function

    ''' <summary>
    ''' Content template of UpdatePanel1: a spacer div followed by rptsearchbill. Rebinding the
    ''' repeater during an asynchronous postback therefore re-renders only this region.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control23(__ctrl As Control)
        Dim repeater As Repeater
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <div class=""spacerdiv"">" & vbCrLf & "                                            </div>" & vbCrLf & "                                            "))
        repeater = __BuildControlrptsearchbill()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds a trigger on the click event of the control with ID SaveBtnsvr. ControlID is resolved
    ''' when the owning panel initializes, and if no such control can be found the panel throws.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control34() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "SaveBtnsvr"
        trigger.EventName = "click"
        Return trigger
    End Function

    ''' <summary>
    ''' Adds the trigger to UpdatePanel1's Triggers collection, so a click on SaveBtnsvr causes an
    ''' asynchronous postback that refreshes this panel.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control33(__ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control34()
        __ctrl.Add(trigger)
    End Sub

    ''' <summary>
    ''' Creates UpdatePanel1, assigns the page field, sets __BuildControl__control23 as the content
    ''' template and registers the SaveBtnsvr trigger. The panel's content is built from the
    ''' template later, not inside this method.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        UpdatePanel1 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control23))
        panel.ID = "UpdatePanel1"
        __BuildControl__control33(panel.Triggers)
        Return panel
    End Function

    ''' <summary>
    ''' Builds the advfrom text box. On focus it calls the client function NewCal with the literal
    ''' id 'advfrom' and the format 'ddmmyyyy', so the rendered client id must stay advfrom for the
    ''' script to locate the box.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControladvfrom() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        advfrom = input
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "advfrom"
        DirectCast(input, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('advfrom','ddmmyyyy')")
        Return input
    End Function

    ''' <summary>
    ''' Counterpart of advfrom for advto, with the same calendar hookup. Both inputs are assigned to
    ''' page fields so that server code can read the typed range.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControladvto() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        advto = input
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('advto','ddmmyyyy')")
        input.ID = "advto"
        Return input
    End Function

    ''' <summary>
    ''' Header template for rptsearchbill2. Its markup is a block of the page's embedded text
    ''' resource, read at the given offset and length instead of an inline string, and the True
    ''' argument marks that block as ASCII-only.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control36(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81020, 1644, True))
    End Sub

    ''' <summary>
    ''' Opens each receipt row: static fragment 0 starts the body, the tr and the first 8% cell, and
    ''' the bound slot holds ARD_DATE.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control38() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                    <body>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control38
        Return literal
    End Function

    Public Sub __DataBind__control38(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        ' Formats ARD_DATE as dd/MM/yyyy under the current culture and HTML-encodes it. A null or
        ' DBNull date gives a blank cell rather than a failure.
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(item.DataItem, "ARD_DATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds Date2Hidden, the per-row hidden copy of the same ARD_DATE text, filled without
    ''' HtmlEncode.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control39() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "Date2Hidden"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control39
        Return hidden
    End Function

    Public Sub __DataBinding__control39(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(DataBinder.Eval(item.DataItem, "ARD_DATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Closes the date cell and opens the 8% cell that shows the receipt number AR_NO.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control40
        Return literal
    End Function

    Public Sub __DataBind__control40(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("AR_NO"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds Arnohidden, the per-row hidden input holding AR_NO, so server code can read each
    ''' row's receipt number through that row's FindControl.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control41() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "Arnohidden"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control41
        Return hidden
    End Function

    Public Sub __DataBinding__control41(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(item.DataItem("AR_NO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the five middle cells of a receipt row: IP_NO and PT_NO at 11%, PTC_PTNAME at 34%,
    ''' the amount right-aligned at 20% and ARCTYPE at 8%. These widths differ from the bill rows
    ''' (30% and 15%), so the two tables do not share column positions.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control42() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(6, 5)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 11%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 11%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(2, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 34%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(3, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 20%; text-align: right"">" & vbCrLf & "                                                          " & vbCrLf & "                                                                ")
        literal.SetStaticString(4, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & "                                                                ")
        literal.SetStaticString(5, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control42
        Return literal
    End Function

    Public Sub __DataBind__control42(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        item = DirectCast(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("IP_NO"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PT_NO"), CultureInfo.CurrentCulture)))
        literal.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
        ' Unlike the bill amount, ARN_AMOUNT passes through CDbl first, so a DBNull amount throws
        ' InvalidCastException. Decimals come from hidDecimalCount and grouping is off, as in the
        ' bill row; for example, 500 with a count of 2 renders as 500.00.
        literal.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(FormatNumber(CDbl(item.DataItem("ARN_AMOUNT")), CInt(hidDecimalCount.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)))
        ' Displays ARCTYPE, while ArcTypeHidden stores ARC_TYPE. These are separate keys, and both
        ' must be present in the data item.
        literal.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("ARCTYPE"), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Builds ArcTypeHidden, the per-row hidden input carrying ARC_TYPE for server-side reading.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control43() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "ArcTypeHidden"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control43
        Return hidden
    End Function

    Public Sub __DataBinding__control43(sender As Object, e As EventArgs)
        Dim item As RepeaterItem
        Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        item = DirectCast(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(item.DataItem("ARC_TYPE"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template for rptsearchbill2, following the same seven-step order as the bill rows: date
    ''' literal, Date2Hidden, receipt-number literal, Arnohidden, detail literal, ArcTypeHidden and
    ''' closing literal. The static text in each literal assumes exactly this order.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control37(__ctrl As Control)
        Dim dateLiteral As DataBoundLiteralControl = __BuildControl__control38()
        Dim dateHidden As HtmlInputHidden
        Dim receiptNoLiteral As DataBoundLiteralControl
        Dim receiptNoHidden As HtmlInputHidden
        Dim detailLiteral As DataBoundLiteralControl
        Dim typeHidden As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(dateLiteral)
        dateHidden = __BuildControl__control39()
        parser.AddParsedSubObject(dateHidden)
        receiptNoLiteral = __BuildControl__control40()
        parser.AddParsedSubObject(receiptNoLiteral)
        receiptNoHidden = __BuildControl__control41()
        parser.AddParsedSubObject(receiptNoHidden)
        detailLiteral = __BuildControl__control42()
        parser.AddParsedSubObject(detailLiteral)
        typeHidden = __BuildControl__control43()
        parser.AddParsedSubObject(typeHidden)
        ' Closes the final cell, the row and the body element opened by the receipt row's first
        ' literal.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    </body>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Footer template for rptsearchbill2, which closes the table its rows render inside.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control44(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Creates rptsearchbill2 in the same way as rptsearchbill, but with the resource-based header.
    ''' The field is assigned first, so it refers to the repeater before any template is attached.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlrptsearchbill2() As Repeater
        Dim repeater As Repeater = New Repeater()
        rptsearchbill2 = repeater
        repeater.TemplateControl = Me
        repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control36))
        repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control37))
        repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control44))
        repeater.ID = "rptsearchbill2"
        Return repeater
    End Function

    ''' <summary>
    ''' Container content: a spacer div followed by rptsearchbill2, then trailing whitespace, all
    ''' added in render order.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control35(__ctrl As Control)
        Dim repeater As Repeater
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <div class=""spacerdiv"">" & vbCrLf & "                                            </div>" & vbCrLf & "                                            "))
        repeater = __BuildControlrptsearchbill2()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds another trigger on SaveBtnsvr's click. Each call returns a new instance, separate
    ''' from the one __BuildControl__control34 returns, and its ControlID must resolve when the
    ''' panel that owns it initializes.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control46() As AsyncPostBackTrigger
        Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
        trigger.ControlID = "SaveBtnsvr"
        trigger.EventName = "click"
        Return trigger
    End Function
End Class
End Namespace
