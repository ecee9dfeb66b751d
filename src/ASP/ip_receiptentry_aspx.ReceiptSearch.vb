Option Explicit On


Namespace ASP
Partial Public Class ip_receiptentry_aspx
    Inherits Global.IP_ReceiptEntry

    '''<summary>
    '''__DataBind__control60 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Fills the one data-bound slot of the literal that comes before the DM_NO hidden field.
        ' The DataBinding event fires once for each RepeaterItem as it is bound, so sender is the
        ' copy of this literal that belongs to the current row.
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        ' BindingContainer is the RepeaterItem that the item template was built into. The cast,
        ' and the DataItem lookup after it, only work while this literal stays inside the item
        ' template. Outside a RepeaterItem the cast fails, and header or footer items have no
        ' DataItem.
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem("DM_NO") is a late-bound default-indexer call, so the row object must expose a
        ' DM_NO column or binding throws. A DBNull value becomes an empty string. HtmlEncode then
        ' turns characters such as < or & into entities before the text is written between the
        ' literal's static pieces.
        ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DM_NO"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the hidden input that carries the row's DM_NO next to the visible text. The item
        ' template runs again for every row, so each row gets its own new instance.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' This ID repeats in every row, but each RepeaterItem is a naming container. The rendered
        ' id and name therefore get a per-item prefix, and the inputs of different rows do not
        ' collide on postback.
        ctrl.ID = "DMnoSRCHhidden"
        ' The control has no Value until data binding reaches this item, so the field stays empty
        ' if the repeater is never bound.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control61)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control61 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Stores the raw DM_NO text without HtmlEncode, because it goes into the value attribute
        ' that the control renders itself. A DBNull column gives an empty value.
        ctrl.Value = Convert.ToString(Container.DataItem("DM_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control62 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control62() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Two static strings and one bound slot render in the order static 0, bound 0, static 1.
        ' The PT_NO text therefore lands inside the new cell that static 0 opens, followed by the
        ' whitespace in static 1.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static 0 closes the cell holding the DM_NO literal and hidden field, then opens an 8%
        ' wide cell. The line breaks and runs of spaces only reproduce the markup indentation and
        ' have no effect on layout.
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & _
                "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control62)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBind__control62 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control62(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same path as the DM_NO column: PT_NO is converted under the current culture, DBNull
        ' becomes empty, and the result is HtmlEncoded into the one bound slot.
        ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control63() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' Hidden companion to the PT_NO column. Like every hidden field here, it gets a per-row
        ' client id through the RepeaterItem naming container.
        ctrl.ID = "PtnoSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control63)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control63 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw PT_NO value, not encoded, since the input renders its own value attribute. A DBNull
        ' column gives an empty field.
        ctrl.Value = Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control64() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Three static strings and two bound slots render in the order static 0, bound 0, static
        ' 1, bound 1, static 2. The name is therefore written twice: once inside the cell's title
        ' attribute and once as the label text.
        ctrl = New System.Web.UI.DataBoundLiteralControl(3, 2)
        ctrl.TemplateControl = Me
        ' Static 0 ends by opening title=", and static 1 begins by closing it with ">. Bound slot
        ' 0 must therefore always be text that is safe inside a double-quoted attribute.
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 20%;"" title=""")
        ' The label id srchptname is plain literal text, not a server control, so it is emitted
        ' unchanged in every row with no per-item prefix.
        ctrl.SetStaticString(1, """>" & vbCrLf & "                                                                <label class=""spnPatientName"" id=""srchptname"">")
        ctrl.SetStaticString(2, "</label>" & vbCrLf & "                                                                " & vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control64)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBind__control64 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Encoding matters most here because slot 0 sits inside the title attribute. HtmlEncode
        ' turns a double quote in PTC_PTNAME into &quot;, so a name containing a quote cannot end
        ' the attribute early.
        ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)))
        ' Slot 1 repeats the same column, encoded the same way, as the label content. The tooltip
        ' and the visible name therefore always show the same text for a row.
        ctrl.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control65 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' Hidden copy of the name column. It is placed after the literal whose static 2 leaves the
        ' name cell open, so the field sits inside that cell.
        ctrl.ID = "PtnameSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control65)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control65 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw PTC_PTNAME without HtmlEncode, matching the other hidden fields. The control's
        ' attribute rendering handles the value.
        ctrl.Value = Convert.ToString(Container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control66 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control66() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ' Same two-static, one-bound layout as the other single-value columns, used here for the
        ' amount.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static 0 closes the name cell and opens a 10% wide, right-aligned cell for the amount.
        ' The bound slot then writes the formatted number between the two static pieces.
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td st" & _
                "yle=""width: 10%; text-align: right"">" & vbCrLf & "                                                            " & vbCrLf & _
                "                                                               ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control66)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBind__control66 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The only visible column not passed through HtmlEncode; its output is always a number
        ' from FormatNumber. A DBNull IRN_AMOUNT is replaced by "0" before CDbl, so a missing
        ' amount shows as zero, not blank. The digit count is CInt of the trimmed hidDecimalCount
        ' value, so that field must hold a whole number before the repeater binds; an empty or
        ' non-numeric value makes CInt throw. GroupDigits is False, so there is no thousands
        ' separator. For example, 1234.5 with a count of 2 shows as 1234.50 under a culture that
        ' uses a point.
        ctrl.SetDataBoundString(0, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("IRN_AMOUNT")), "0", Container.DataItem("IRN_AMOUNT"))), CInt(hidDecimalCount.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control67 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' This hidden field gets the unformatted amount, not the FormatNumber text shown in the
        ' cell. Client code reading it sees the column's own precision.
        ctrl.ID = "IrnamtSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control67)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control67 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString uses the current culture, so the decimal 1234.5 becomes 1234.5 under
        ' en-US but 1234,5 where the comma is the decimal separator. A DBNull amount gives an
        ' empty string here, while the visible cell shows zero.
        ctrl.Value = Convert.ToString(Container.DataItem("IRN_AMOUNT"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control68 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control68() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static 0 closes the amount cell and opens a 15% wide cell, into which the bound slot
        ' writes IRC_DESC.
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 15%;"">" & vbCrLf & _
                "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control68)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBind__control68 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control68(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' IRC_DESC is HtmlEncoded like the other text columns, so markup characters in the value
        ' show as text.
        ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("IRC_DESC"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control69 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' Hidden copy of IRC_DESC. It is placed right after the literal, so it stays inside the
        ' description cell.
        ctrl.ID = "IrcdscSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control69)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control69 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw description, not encoded. A DBNull column gives an empty value.
        ctrl.Value = Convert.ToString(Container.DataItem("IRC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control70 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control70() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static 0 closes the description cell and opens a 10% wide cell for USC_NAME.
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 10%;"">" & vbCrLf & _
                "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control70)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBind__control70 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control70(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' USC_NAME is encoded into the single bound slot. DBNull renders as an empty cell.
        ctrl.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("USC_NAME"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    '''<summary>
    '''__BuildControl__control71 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control71() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' This hidden field is filled from US_CODE, not from the USC_NAME shown in the same cell.
        ' The page displays the name while the form carries the code.
        ctrl.ID = "UscodeSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control71)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control71 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads a different column from the visible literal before it, so the row object must
        ' expose both US_CODE and USC_NAME or binding throws.
        ctrl.Value = Convert.ToString(Container.DataItem("US_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control72 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control72() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static 0 closes the USC_NAME cell and opens an 8% wide cell that holds the cancel text
        ' and the last three hidden fields.
        ctrl.SetStaticString(0, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 8%;"">" & vbCrLf & _
                "                                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control72)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBind__control72 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control72(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.DataBoundLiteralControl
        ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Maps IRC_CANCEL to display text. DBNull gives an empty cell, the value C gives
        ' Cancelled, and any other value gives an empty cell. The outer If checks IsDBNull before
        ' the inner comparison is evaluated, so the late-bound comparison never sees DBNull. Both
        ' outputs are fixed strings, so there is no HtmlEncode.
        ctrl.SetDataBoundString(0, Convert.ToString(If(IsDBNull(Container.DataItem("IRC_CANCEL")), "", If(Container.DataItem("IRC_CANCEL") = "C", "Cancelled", "")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control73 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control73() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' The cell shows only Cancelled or nothing. This field instead holds the raw IRC_CANCEL
        ' value, for example C, or empty for DBNull.
        ctrl.ID = "CnclSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control73)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control73 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw cancel code under the current culture. DBNull becomes an empty string.
        ctrl.Value = Convert.ToString(Container.DataItem("IRC_CANCEL"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control74 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control74() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' DMC_TYPE has no visible column. It travels only in this hidden field, which sits inside
        ' the last cell after the cancel field.
        ctrl.ID = "TypeSRCHHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control74)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control74 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw DMC_TYPE value. As with every lookup here, the column must exist on the row object
        ' or binding throws.
        ctrl.Value = Convert.ToString(Container.DataItem("DMC_TYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control75 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control75() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ' IRC_SLNO also has no visible column. Its hidden field is the last child added before the
        ' row is closed.
        ctrl.ID = "IrcSlnoSearchHidden"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control75)
        Return ctrl
    End Function

    '''<summary>
    '''__DataBinding__control75 method.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Container = CType(ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Raw IRC_SLNO text as converted under the current culture. DBNull gives an empty field.
        ctrl.Value = Convert.ToString(Container.DataItem("IRC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control55(ByVal __ctrl As System.Web.UI.Control)

        ' The repeater calls this item-template builder once per data row, passing that row's
        ' RepeaterItem as __ctrl. The IParserAccessor cast lets children be appended the way the
        ' page parser would add them, in rendered order.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The children follow a fixed pattern: each column is a literal followed by its hidden
        ' field. The literals' static text closes the previous td and opens the next one, so
        ' inserting, removing or reordering a pair here must keep the td tags balanced.
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl
        __ctrl1 = Me.__BuildControl__control56
        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control57
        __parser.AddParsedSubObject(__ctrl3)

        Dim __ctrl4 As System.Web.UI.DataBoundLiteralControl
        __ctrl4 = Me.__BuildControl__control58
        __parser.AddParsedSubObject(__ctrl4)

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control59
        __parser.AddParsedSubObject(__ctrl5)

        ' From here on, each literal-and-hidden pair is one column: DM_NO, PT_NO, name, amount,
        ' description, user, then the cancel cell.
        Dim __ctrl6 As System.Web.UI.DataBoundLiteralControl
        __ctrl6 = Me.__BuildControl__control60
        __parser.AddParsedSubObject(__ctrl6)

        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl7 = Me.__BuildControl__control61
        __parser.AddParsedSubObject(__ctrl7)

        Dim __ctrl8 As System.Web.UI.DataBoundLiteralControl
        __ctrl8 = Me.__BuildControl__control62
        __parser.AddParsedSubObject(__ctrl8)

        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl9 = Me.__BuildControl__control63
        __parser.AddParsedSubObject(__ctrl9)

        Dim __ctrl10 As System.Web.UI.DataBoundLiteralControl
        __ctrl10 = Me.__BuildControl__control64
        __parser.AddParsedSubObject(__ctrl10)

        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl11 = Me.__BuildControl__control65
        __parser.AddParsedSubObject(__ctrl11)

        Dim __ctrl12 As System.Web.UI.DataBoundLiteralControl
        __ctrl12 = Me.__BuildControl__control66
        __parser.AddParsedSubObject(__ctrl12)

        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl13 = Me.__BuildControl__control67
        __parser.AddParsedSubObject(__ctrl13)

        Dim __ctrl14 As System.Web.UI.DataBoundLiteralControl
        __ctrl14 = Me.__BuildControl__control68
        __parser.AddParsedSubObject(__ctrl14)

        Dim __ctrl15 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl15 = Me.__BuildControl__control69
        __parser.AddParsedSubObject(__ctrl15)

        Dim __ctrl16 As System.Web.UI.DataBoundLiteralControl
        __ctrl16 = Me.__BuildControl__control70
        __parser.AddParsedSubObject(__ctrl16)

        Dim __ctrl17 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl17 = Me.__BuildControl__control71
        __parser.AddParsedSubObject(__ctrl17)

        Dim __ctrl18 As System.Web.UI.DataBoundLiteralControl
        __ctrl18 = Me.__BuildControl__control72
        __parser.AddParsedSubObject(__ctrl18)

        Dim __ctrl19 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl19 = Me.__BuildControl__control73
        __parser.AddParsedSubObject(__ctrl19)

        ' The last three hidden fields have no literals of their own. Plain whitespace literals
        ' separate them, so all three render inside the cancel cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                "))

        Dim __ctrl20 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl20 = Me.__BuildControl__control74
        __parser.AddParsedSubObject(__ctrl20)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                                "))

        Dim __ctrl21 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl21 = Me.__BuildControl__control75
        __parser.AddParsedSubObject(__ctrl21)

        ' Closes the final cell and the row. This ends the markup emitted for one item, and it is
        ' appended after every data row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & _
                                "                                                        </tr>" & vbCrLf & "                                                    </body>" & vbCrLf & _
                                "                                                "))

    End Sub

    '''<summary>
    '''__BuildControl__control76 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control76(ByVal __ctrl As System.Web.UI.Control)

        ' The footer template runs once, after all items, and writes only the closing table tag.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' A plain LiteralControl with no data binding. The footer's output is the same whatever
        ' the row count, including zero rows.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & _
                                "                                                "))

    End Sub

    '''<summary>
    '''__BuildControlRptSearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControlRptSearch() As System.Web.UI.WebControls.Repeater
        ' Creates the repeater once when the page's control tree is built. The templates only
        ' produce output when the repeater is data-bound: header once, the item template once per
        ' row, then footer once.
        Dim ctrl As System.Web.UI.WebControls.Repeater
        ctrl = New System.Web.UI.WebControls.Repeater
        ' The field is assigned before the templates are set and before the control is returned.
        ' From then on, page code can reach the repeater through RptSearch.
        Me.RptSearch = ctrl
        ctrl.TemplateControl = Me
        ' Each CompiledTemplateBuilder wraps a builder method. Every time a template is
        ' instantiated, the method runs again with a new container, so controls are never shared
        ' between rows.
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control54)
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control55)
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control76)
        ' Server ID of the repeater. Each RepeaterItem under it adds its own prefix to the client
        ' ids of the hidden fields.
        ctrl.ID = "RptSearch"
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control53(ByVal __ctrl As System.Web.UI.Control)

        ' Writes a spacer div and then the repeater into the container passed in. Inside that
        ' container, the repeater's header, rows and footer render after the spacer.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            <div class=""spacerdiv"">" & vbCrLf & _
                                "                                            </div>" & vbCrLf & "                                            "))

        Dim __ctrl22 As System.Web.UI.WebControls.Repeater
        ' Calling the builder here also sets the RptSearch field. The repeater is created as soon
        ' as this container's contents are built.
        __ctrl22 = Me.__BuildControlRptSearch
        __parser.AddParsedSubObject(__ctrl22)

        ' Trailing whitespace literal that keeps the surrounding markup's indentation after the
        ' repeater's output.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))

    End Sub

    '''<summary>
    '''__BuildControl__control78 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Function __BuildControl__control78() As System.Web.UI.AsyncPostBackTrigger
        ' Builds a trigger that links the click event of the control with ID SaveBtnsvr to an
        ' asynchronous postback of the UpdatePanel that owns the trigger collection.
        Dim ctrl As System.Web.UI.AsyncPostBackTrigger
        ctrl = New System.Web.UI.AsyncPostBackTrigger()
        ' ControlID is a string the UpdatePanel resolves at run time. If the button's ID changes,
        ' this value must change with it.
        ctrl.ControlID = "SaveBtnsvr"
        ctrl.EventName = "click"
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control77 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Private Sub __BuildControl__control77(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)

        ' Adds the single trigger to the collection passed in. That collection is the Triggers
        ' list of the UpdatePanel this builder is attached to.
        Dim __ctrl1 As System.Web.UI.AsyncPostBackTrigger
        __ctrl1 = Me.__BuildControl__control78
        __ctrl.Add(__ctrl1)

    End Sub

End Class
End Namespace
