Namespace ASP
Partial Public Class pharmacystore_storetostoreitemissue_aspx
    Inherits Global.PharmacyStore_StoreToStoreItemIssue

    '''<summary>
    '''__BuildControl__control25 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25() As Global.System.Web.UI.DataBoundLiteralControl

        ' Each call returns a fresh literal, so every row that uses it owns its own instance. This
        ' one closes the preceding cell, opens a 15% wide cell styled ClsDescr, and leaves one
        ' slot for the row's batch number.
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' The arguments (2, 1) reserve two static strings and one data-bound string. At render
        ' time they are written interleaved as static 0, bound 0, static 1, so the batch number
        ' lands between the opening td tag and the trailing whitespace.
        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static 0 closes one td and opens the next, so the tags here must stay balanced with
        ' those in the neighbouring literals. Editing this string changes the table layout of
        ' every row that renders it.
        ctrl.SetStaticString(0, vbCrLf & "                                              " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsDescr"" style=""width: 15%;"">" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        ' Until DataBinding fires, the bound slot is empty and only the static markup renders. The
        ' text appears only after DataBind runs on the enclosing item.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control25
        __BuildControl__control25 = ctrl

    End Function

    ''' <summary>
    ''' Handles DataBinding for the literal built above. The sender is the literal itself, and its
    ''' BindingContainer is expected to be a RepeaterItem. If the control sat under any other
    ''' container, the CType would throw InvalidCastException.
    ''' </summary>
    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl
        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is indexed late-bound by column name, which works for row objects such as
        ' DataRowView; a missing column throws. Convert.ToString turns DBNull or Nothing into an
        ' empty string, so a row with no batch number renders an empty cell instead of failing.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("ITC_BATCHNO"), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control26 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hidden input that travels with the row alongside the visible batch number.
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' Stores the type attribute through IAttributeAccessor, the same path used for attributes
        ' written in markup, so the rendered tag carries it explicitly.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The same ID repeats in every row, which is allowed because RepeaterItem is a naming
        ' container. Server code can locate each row's field with FindControl("hidBatchNo") on the
        ' item, and the rendered client ID gains that item's prefix.
        ctrl.ID = "hidBatchNo"
        ' Value stays empty until the item is data-bound, when the handler below fills it.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
        __BuildControl__control26 = ctrl

    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Bound to the same ITC_BATCHNO column as the visible literal, so the shown text and the
        ' stored value come from one source. On postback the hidden input reloads whatever value
        ' the form submits.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_BATCHNO"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control27 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27() As Global.System.Web.UI.DataBoundLiteralControl

        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ' Same two-static, one-bound layout as the batch literal, here opening a 10% wide cell for
        ' the expiry date.
        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Unlike the batch literal, static 0 has no leading blank line before the closing td. The
        ' difference only affects whitespace in the page source, not the table structure.
        ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control27
        __BuildControl__control27 = ctrl

    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl
        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' VB's If operator evaluates only the chosen branch, so CDate and GetDateString run only
        ' when ITD_EXPDATE holds a value; CDate on DBNull would throw. A null expiry yields an
        ' empty cell. The pattern "dd/MM/yyyy" is handed to GetDateString, and whatever it returns
        ' is what appears.
        target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("ITD_EXPDATE")) = False, New GenFunction().GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control28 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden copy of the expiry date for the same row.
        ctrl.ID = "hidExpDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
        __BuildControl__control28 = ctrl

    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Repeats the display literal's expression exactly. The two must change together, or the
        ' value in this field will differ from the date the user sees.
        target.Value = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITD_EXPDATE")) = False, New GenFunction().GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control29 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29() As Global.System.Web.UI.DataBoundLiteralControl

        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Opens a narrow 5% right-aligned cell for the quantity. The extra vbCrLf pairs only add
        ' blank lines to the page source.
        ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right"">" & vbCrLf & "                                             " & vbCrLf & vbCrLf & "                                                 ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control29
        __BuildControl__control29 = ctrl

    End Function

    Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl
        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' The non-null branch returns the raw column value as Object, so Convert.ToString formats
        ' it with the current culture. A decimal 12.5 renders as "12.5" under a culture using a
        ' period and as "12,5" under one using a comma. A null quantity renders as an empty
        ' string.
        target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_QTY")) = False, Container.DataItem("ITN_QTY"), ""), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control30 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden copy of the row's quantity.
        ctrl.ID = "hidBatchQty"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
        __BuildControl__control30 = ctrl

    End Function

    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Uses the same culture-dependent conversion as the visible quantity. A value read back
        ' from this field is therefore in current-culture form, for example "12,5" rather than
        ' "12.5" under a comma-decimal culture.
        target.Value = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_QTY")) = False, Container.DataItem("ITN_QTY"), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control31 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31() As Global.System.Web.UI.DataBoundLiteralControl

        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Opens a 5% right-aligned cell with 10px right padding for the MRP value.
        ctrl.SetStaticString(0, vbCrLf & "                                       " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right;padding-right:10px;"">" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control31
        __BuildControl__control31 = ctrl

    End Function

    Public Sub __DataBind__control31(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl
        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' CDbl converts first, so a non-numeric value throws, while DBNull is skipped by the If.
        ' FormatNumber rounds to InveDecimal digits, and its fifth argument, GroupDigits, is
        ' TriState.False, so no thousands separator is added. With InveDecimal = 2, 1234.5 becomes
        ' "1234.50" rather than "1,234.50", and 3.456 becomes "3.46".
        target.SetDataBoundString(0, System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_MRP")) = False, FormatNumber(CDbl(Container.DataItem("ITN_MRP")), InveDecimal, , , TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control32 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden copy of the MRP for the same row.
        ctrl.ID = "hidMrpRate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
        __BuildControl__control32 = ctrl

    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Rounding happens before the value is stored. With InveDecimal = 2, a database MRP of
        ' 3.456 is held and posted back as "3.46", not the full stored figure.
        target.Value = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_MRP")) = False, FormatNumber(CDbl(Container.DataItem("ITN_MRP")), InveDecimal, , , TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control33 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The purchase rate has only this hidden field and no visible cell. Its value reaches the
        ' page solely as an input attribute.
        ctrl.ID = "hidPurRate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
        __BuildControl__control33 = ctrl

    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Reads ITN_PRATE with the same null guard, rounding and no-grouping rule as the MRP. Both
        ' rates therefore share the InveDecimal precision, and a change to InveDecimal affects
        ' both.
        target.Value = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_PRATE")) = False, FormatNumber(CDbl(Container.DataItem("ITN_PRATE")), InveDecimal, , , TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control34 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control34() As Global.System.Web.UI.DataBoundLiteralControl

        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

        ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Opens a ClsDescr cell with no width set, so it takes whatever width the remaining
        ' columns leave.
        ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsDescr"">" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control34
        __BuildControl__control34 = ctrl

    End Function

    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl
        target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Has no null guard, unlike the date and number fields. Convert.ToString already maps
        ' DBNull to an empty string, so a missing RKC_DESC simply leaves the cell blank.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("RKC_DESC"), System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control35 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control35() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' From here on, every control is a hidden input with no visible cell. Each row's values
        ' for these columns reach the server only through the form post.
        ctrl.ID = "hidStripQty"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
        __BuildControl__control35 = ctrl

    End Function

    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' ITN_STRIP is converted without formatting, so a numeric value follows the current
        ' culture's decimal separator. DBNull becomes an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control36 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control36() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field for the row's SU_CODE value.
        ctrl.ID = "hidSuCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
        __BuildControl__control36 = ctrl

    End Function

    Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Plain conversion with no null guard. A DBNull code posts back as an empty string, not as
        ' a missing field.
        target.Value = System.Convert.ToString(Container.DataItem("SU_CODE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control37 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field holding the row's document number.
        ctrl.ID = "hidDocNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        __BuildControl__control37 = ctrl

    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' ITC_DOCNO is written as text. Any numeric type is rendered with current-culture
        ' formatting by Convert.ToString.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_DOCNO"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control38 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field holding the row's document date.
        ctrl.ID = "hidDocDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
        __BuildControl__control38 = ctrl

    End Function

    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Follows the same guarded pattern as the expiry date: GetDateString with "dd/MM/yyyy"
        ' runs only for non-null ITD_DOCDT, otherwise the value is empty. This date has no visible
        ' column; it exists only in this field.
        target.Value = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITD_DOCDT")) = False, New GenFunction().GetDateString(CDate(Container.DataItem("ITD_DOCDT")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control39 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control39() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field for the row's document type.
        ctrl.ID = "hidDocType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        __BuildControl__control39 = ctrl

    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Direct conversion of ITC_DOCTYPE; DBNull or Nothing becomes an empty string.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_DOCTYPE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control40 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field holding the row's ITC_SLNO. The ID is reused in every row, and the naming
        ' container keeps the rendered names distinct.
        ctrl.ID = "hidItcSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control40
        __BuildControl__control40 = ctrl

    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Converted with the current culture like the other numeric columns. A null serial number
        ' yields an empty value rather than an exception.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control41 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control41() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field for the row's ITC_PURTYPE.
        ctrl.ID = "hidPurType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control41
        __BuildControl__control41 = ctrl

    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Straight text conversion, with no formatting applied to ITC_PURTYPE.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_PURTYPE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControl__control42 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control42() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden field for the row's ITC_MRPTYPE, the last per-row value this group of controls
        ' carries.
        ctrl.ID = "hidMrpType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control42
        __BuildControl__control42 = ctrl

    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Same plain conversion as the purchase type. Together the hidden fields give each posted
        ' row its document number, date, type, serial number and both type codes, all bound from
        ' the same data item as the visible cells.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_MRPTYPE"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

End Class
End Namespace
