Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_storetostoreitemissue_aspx
    Inherits Global.PharmacyStore_StoreToStoreItemIssue

    ''' <summary>
    ''' Builds the controls for one row of a Repeater item template and fills them from that row's
    ''' data item. Each factory creates a control, ties it to this page, sets its ID and markup
    ''' attributes, and hooks a DataBinding handler; when the repeater binds an item, each handler
    ''' reads a column from that RepeaterItem's DataItem. The literal controls carry the fixed
    ''' table-cell HTML between controls, with slots for the displayed quantity, expiry date, batch
    ''' quantity and three rates. The hidden inputs repeat raw column values so they travel back
    ''' with the posted form. The two image buttons carry the one-based row position for edit and
    ''' delete commands.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control61() As DataBoundLiteralControl
        ' The constructor takes two static strings and one bound slot; rendering interleaves them
        ' as static 0, bound 0, static 1, so the quantity sits inside the right-aligned 5% cell
        ' that static 0 opens.
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%; text-align: right;padding-right:10px;"">" & vbCrLf & "                                               " & vbCrLf & "                                               ")
        literal.SetStaticString(1, vbCrLf & "                                                ")
        ' The handler fires only when the repeater data-binds this item, which is the only time
        ' DataItem is populated.
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control61
        Return literal
    End Function

    ''' <summary>
    ''' Fills bound slot 0 with ITN_QTY; Convert.ToString turns DBNull or Nothing into an empty
    ''' string, so a row with no quantity renders an empty cell instead of throwing.
    ''' </summary>
    Public Sub __DataBind__control61(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem that instantiated the template; the cast throws if
        ' these controls are bound under any other kind of container.
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("ITN_QTY"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control62() As HtmlInputHidden
        ' Hidden copy of ITN_QTY, so the quantity shown as plain text still reaches the server on
        ' postback.
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' RepeaterItem is a naming container, so this ID repeats harmlessly on every row and each
        ' row's client ID gets its own prefix.
        hidden.ID = "hiditemqty"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control62
        Return hidden
    End Function

    Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_QTY"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control63() As DataBoundLiteralControl
        ' Same two-static, one-bound layout as the quantity literal, here closing the quantity
        ' cell and opening a left-aligned 10% cell for the expiry date.
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: left;"">" & vbCrLf & "                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control63
        Return literal
    End Function

    ''' <summary>
    ''' ITD_EXPDT is converted with the current culture, so a date value is written in that
    ''' culture's date format; anything reading it must assume the same culture.
    ''' </summary>
    Public Sub __DataBind__control63(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("ITD_EXPDT"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control64() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Hidden copy of the expiry date, formatted exactly like the visible text because both
        ' handlers use the same conversion.
        hidden.ID = "hiditemexpdt"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control64
        Return hidden
    End Function

    Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITD_EXPDT"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control65() As DataBoundLiteralControl
        ' Five static strings and four bound slots render as static 0, batch quantity, static 1,
        ' MRP rate, static 2, purchase rate, static 3, original MRP, static 4. Each static string
        ' closes the previous cell and opens the next; the last opens the 4% cell the action
        ' buttons follow.
        Dim literal As New DataBoundLiteralControl(5, 4)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                             " & vbCrLf & "                                                 ")
        literal.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                                ")
        literal.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                                ")
        literal.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                                ")
        literal.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            " & vbCrLf & "                                            <td style=""width: 4%; padding-top: 8px; padding-left: 4px;"">" & vbCrLf & "                                                ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control65
        Return literal
    End Function

    ''' <summary>
    ''' Slot indexes here must match the order of the static strings above; swapping an index would
    ''' put a value in the wrong column.
    ''' </summary>
    Public Sub __DataBind__control65(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("ITNBATCH_QTY"), CultureInfo.CurrentCulture))
        ' FormatNumber rounds to InveDecimal decimal places, keeps the default leading-zero and
        ' negative-number handling, and turns digit grouping off. For example, 1234.5 with
        ' InveDecimal of 2 shows as 1234.50 with no thousands separator. A numeric value is
        ' required here, unlike the plain Convert.ToString slots.
        target.SetDataBoundString(1, Convert.ToString(FormatNumber(container.DataItem("ITN_MRPRATE"), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(FormatNumber(container.DataItem("ITN_PRATE"), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
        ' The original MRP is formatted the same way as the two rates, so all three rate columns
        ' show the same number of decimals.
        target.SetDataBoundString(3, Convert.ToString(FormatNumber(container.DataItem("ITN_ORIGINALMRP"), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control66() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        ' Applies the page theme's stylesheet skin before the explicit properties below, so those
        ' properties override what the skin sets.
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ImageButton1"
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ' The image button bubbles its click to the Repeater's ItemCommand with this CommandName
        ' and the CommandArgument set during binding.
        button.CommandName = "EditRow"
        button.CssClass = "NewButton"
        button.ToolTip = "Edit Item"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control66
        Return button
    End Function

    Public Sub __DataBinding__control66(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex is zero-based, so the third row sends "3"; anything that uses the argument as
        ' a list index must subtract one.
        target.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control67() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        ' The delete button gets the same row number as the edit button, so only CommandName,
        ' DeleteRow here, separates the two actions.
        button.ID = "imgDelete"
        CType(button, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
        button.CssClass = "NewButton"
        button.ImageUrl = "../Img/Clear.png"
        button.ToolTip = "Delete Row"
        button.CommandName = "DeleteRow"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control67
        Return button
    End Function

    Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Set only during data binding; after a postback without rebinding, the argument comes
        ' from view state rather than the current data.
        target.CommandArgument = Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control68() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Carries SU_CODE for the row; it has no visible counterpart in this row's cells.
        hidden.ID = "hiditemsucode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control68
        Return hidden
    End Function

    Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("SU_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control69() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' ITNBATCH_QTY is shown in the batch cell and also kept here unformatted for postback.
        hidden.ID = "hiditembatchqty"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control69
        Return hidden
    End Function

    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITNBATCH_QTY"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control70() As HtmlInputHidden
        ' This field and the next three carry ITC_DOCTYPE, ITC_DOCNO, ITD_DOCDATE and ITC_SLNO,
        ' none of which are displayed.
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemdoctype"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control70
        Return hidden
    End Function

    Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITC_DOCTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control71() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemdocno"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control71
        Return hidden
    End Function

    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITC_DOCNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control72() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemdocdt"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control72
        Return hidden
    End Function

    Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ITD_DOCDATE goes through the same current-culture conversion as the expiry date, so its
        ' text format follows the server's culture.
        target.Value = Convert.ToString(container.DataItem("ITD_DOCDATE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control73() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemitcslno"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control73
        Return hidden
    End Function

    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control74() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Holds the raw ITN_PRATE value, not the rounded display. With InveDecimal of 2, 12.3456
        ' shows as 12.35 while this field keeps 12.3456, in the current culture's decimal
        ' notation.
        hidden.ID = "hiditemprate"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control74
        Return hidden
    End Function

    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_PRATE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control75() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditempurtype"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control75
        Return hidden
    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_PURTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control76() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemmrptype"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control76
        Return hidden
    End Function

    Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_MRPTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control77() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' As with the purchase rate, the MRP kept here has full precision while the visible cell
        ' is rounded to InveDecimal places.
        hidden.ID = "hiditemmrprate"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control77
        Return hidden
    End Function

    Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_MRPRATE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control78() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' ITN_STRIP is posted back as-is, with no display cell in this row.
        hidden.ID = "hiditemitnstrip"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control78
        Return hidden
    End Function

    Public Sub __DataBinding__control78(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_STRIP"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control79() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' This field's value comes from the ITN_PACK column.
        hidden.ID = "hiditemitnbox"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control79
        Return hidden
    End Function

    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("ITN_PACK"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control80() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditemtxcode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control80
        Return hidden
    End Function
End Class
End Namespace
