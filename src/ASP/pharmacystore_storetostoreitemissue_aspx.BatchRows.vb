Option Explicit On


Namespace ASP
Partial Public Class pharmacystore_storetostoreitemissue_aspx
    Inherits Global.PharmacyStore_StoreToStoreItemIssue

    ''' <summary>
    ''' Runs when the repeater row binds and copies the row's ITN_PRATE column into the hidPRate
    ''' hidden field. DBNull gives an empty string; any other value is formatted with the current
    ''' culture. If the column holds a decimal such as 12.5, it posts back as "12.5" under a culture
    ''' with a dot separator but "12,5" under one with a comma, so any parsing of this field on
    ''' postback must use the same culture.
    ''' </summary>
    Public Sub __DataBinding__control145(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the RepeaterItem that owns this control, so the cast throws
        ' InvalidCastException if the control is placed outside a repeater item template. DataItem
        ' is the bound row object, and indexing it by column name is resolved at run time, so a
        ' misspelled column name fails only when the row binds, not at compile time.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' VB's If operator evaluates only the branch it picks, so the column is read a second time
        ' only when it is not DBNull. The If result is typed Object, which Convert.ToString then
        ' turns into text.
        target.Value = System.Convert.ToString(If(Not IsDBNull(container.DataItem("ITN_PRATE")), container.DataItem("ITN_PRATE"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal that ends the narrow first cell and opens the ClsDescr cell. Between its
    ''' two static strings sits one data-bound slot for the rack description.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control146() As System.Web.UI.DataBoundLiteralControl
        ' The arguments reserve two static strings and one bound string. The control renders
        ' static 0, then bound 0, then static 1, so the rack text lands right after the opening
        ' ClsDescr tag and before the trailing line break.
        Dim literal As New System.Web.UI.DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        ' The leading "</td>" closes the first cell opened in the row's opening literal. Every
        ' control added to the item after this literal, including all the hidden fields built
        ' below, therefore renders inside the ClsDescr cell.
        literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsDescr"">" & vbCrLf & "                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                ")
        ' The handler is attached, not called. It runs only when DataBind reaches this control,
        ' after the repeater has set the item's DataItem, so until then the bound slot is empty.
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control146
        Return literal
    End Function

    ''' <summary>
    ''' Fills the literal's single bound slot with RKC_DESC. There is no explicit DBNull test, but
    ''' DBNull converts to an empty string, so a row without a rack description renders an empty
    ''' cell body instead of failing.
    ''' </summary>
    Public Sub __DataBind__control146(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Index 0 is the only bound slot the (2, 1) constructor arguments allow; any other index
        ' falls outside the control's bound-string array.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("RKC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the row's hidStripQty field. Each hidden-field builder below follows the same steps
    ''' and differs only in ID and in the DataBinding handler that supplies the value. The
    ''' DebuggerNonUserCode attribute lets the debugger step over these builders when only user code
    ''' is debugged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control147() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' Setting TemplateControl to the page makes this page the owning template of the new
        ' control, as for every control these builders create.
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' RepeaterItem is a naming container, so this ID repeats in every row without clashing.
        ' Server code reaches one row's field through that item's FindControl("hidStripQty"), and
        ' the rendered name and client ID carry the item's prefix. Renaming the ID breaks any
        ' lookup by the old name.
        hidden.ID = "hidStripQty"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control147
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITN_STRIP into hidStripQty. As with every field here that lacks a DBNull test, a null
    ''' column becomes an empty string because DBNull converts to String.Empty.
    ''' </summary>
    Public Sub __DataBinding__control147(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Numbers pass through the current culture. A whole value such as 10 posts back as "10",
        ' but a fractional one takes the culture's decimal separator.
        target.Value = System.Convert.ToString(container.DataItem("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control148() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSuCode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control148
        Return hidden
    End Function

    ''' <summary>
    ''' Copies the row's SU_CODE into hidSuCode as plain text. A null code yields an empty field,
    ''' not an exception.
    ''' </summary>
    Public Sub __DataBinding__control148(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("SU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control149() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidDocNo"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control149
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITC_DOCNO into hidDocNo. The number, date, type and serial fields that follow each
    ''' read a separate column of the same DataItem, so within one row they always describe the same
    ''' record.
    ''' </summary>
    Public Sub __DataBinding__control149(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITC_DOCNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control150() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidDocDate"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control150
        Return hidden
    End Function

    ''' <summary>
    ''' Fills hidDocDate from ITD_DOCDT. Unlike the plain fields, this one needs the DBNull test:
    ''' CDate on DBNull throws InvalidCastException, and the short-circuiting If keeps CDate from
    ''' running on a null date, which yields an empty field.
    ''' </summary>
    Public Sub __DataBinding__control150(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A new GenFunction instance is created for every row that has a date. The date is passed
        ' to GetDateString together with the format string "dd/MM/yyyy", and whatever comes back
        ' is converted to text for the field.
        target.Value = System.Convert.ToString(If(Not IsDBNull(container.DataItem("ITD_DOCDT")), New Global.GenFunction().GetDateString(CDate(container.DataItem("ITD_DOCDT")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control151() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidDocType"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control151
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITC_DOCTYPE into hidDocType using the same null-to-empty conversion as the other
    ''' plain fields.
    ''' </summary>
    Public Sub __DataBinding__control151(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITC_DOCTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control152() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItcSlno"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control152
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITC_SLNO into hidItcSlno. Integer serials format without group separators, so 1234
    ''' becomes "1234", not "1,234".
    ''' </summary>
    Public Sub __DataBinding__control152(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control153() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidPurType"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control153
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITC_PURTYPE into hidPurType. The value is taken as stored, with no mapping or
    ''' validation.
    ''' </summary>
    Public Sub __DataBinding__control153(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITC_PURTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control154() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidMrpType"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control154
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITC_MRPTYPE into hidMrpType, unchanged except for the conversion to text.
    ''' </summary>
    Public Sub __DataBinding__control154(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITC_MRPTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control155() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidOriginalMrp"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control155
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITN_ORIGINALMRP into hidOriginalMrp. A decimal value is written with the current
    ''' culture's separator, so code reading it back must parse with that culture.
    ''' </summary>
    Public Sub __DataBinding__control155(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITN_ORIGINALMRP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control156() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTaxCode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control156
        Return hidden
    End Function

    ''' <summary>
    ''' Copies TX_CODE into hidTaxCode. A null tax code yields an empty string, so code reading the
    ''' field has to treat "" as having no code.
    ''' </summary>
    Public Sub __DataBinding__control156(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control157() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidBoxQty"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control157
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITN_PACK into hidBoxQty. The field ID and the column name differ, so searches by
    ''' either name alone miss the other.
    ''' </summary>
    Public Sub __DataBinding__control157(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITN_PACK"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control158() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidBarCode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control158
        Return hidden
    End Function

    ''' <summary>
    ''' Copies PDN_BARCODE into hidBarCode. If the column is a long integer, Convert.ToString uses
    ''' the general format, so 8901234567890 stays "8901234567890" with no grouping or exponent.
    ''' </summary>
    Public Sub __DataBinding__control158(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("PDN_BARCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control159() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidManBarCode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control159
        Return hidden
    End Function

    ''' <summary>
    ''' Copies ITC_MANUBARCODE into hidManBarCode, kept separate from the PDN_BARCODE value in
    ''' hidBarCode.
    ''' </summary>
    Public Sub __DataBinding__control159(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ITC_MANUBARCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control160() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidItCode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control160
        Return hidden
    End Function

    ''' <summary>
    ''' Copies IT_CODE into hidItCode, the row's item code, as plain text.
    ''' </summary>
    Public Sub __DataBinding__control160(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control161() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim hidden As New System.Web.UI.HtmlControls.HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidRack"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control161
        Return hidden
    End Function

    ''' <summary>
    ''' Reads the same RKC_DESC column as the visible rack literal. The description therefore
    ''' appears twice per row: once as cell text and once as a posted hidden value.
    ''' </summary>
    Public Sub __DataBinding__control161(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("RKC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control135(ByVal __ctrl As System.Web.UI.Control)
        Dim chkItem As System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim hidPRate As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim litRack As System.Web.UI.DataBoundLiteralControl
        Dim hidStripQty, hidSuCode, hidDocNo, hidDocDate, hidDocType, hidItcSlno, hidPurType, hidMrpType As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim literal1 As System.Web.UI.DataBoundLiteralControl
        Dim hidOriginalMrp, hidTaxCode, hidBoxQty, hidBarCode, hidManBarCode, hidItCode, hidRack, hidden1 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim literal2 As System.Web.UI.DataBoundLiteralControl
        Dim hidden2 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim literal3 As System.Web.UI.DataBoundLiteralControl
        Dim hidden3 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim literal4 As System.Web.UI.DataBoundLiteralControl
        Dim hidden4 As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Control implements IParserAccessor, so this assignment needs no cast. AddParsedSubObject
        ' places each control in __ctrl's child collection in call order.
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' Opens a grey-background row and a 3% wide first cell. The checkbox and the controls up
        ' to the rack literal render in this cell.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        <tr bgcolor=""#f4f4f4"">" & vbCrLf & "                                            <td style=""width: 3%;"">" & vbCrLf & "                                                "))
        ' The checkbox, then four literal and hidden pairs, are added before the rack literal.
        ' They belong to the first cell only because the rack literal's first static string is
        ' what closes it.
        chkItem = __BuildControl__control136()
        parser.AddParsedSubObject(chkItem)
        literal1 = __BuildControl__control137()
        parser.AddParsedSubObject(literal1)
        hidden1 = __BuildControl__control138()
        parser.AddParsedSubObject(hidden1)
        literal2 = __BuildControl__control139()
        parser.AddParsedSubObject(literal2)
        hidden2 = __BuildControl__control140()
        parser.AddParsedSubObject(hidden2)
        literal3 = __BuildControl__control141()
        parser.AddParsedSubObject(literal3)
        hidden3 = __BuildControl__control142()
        parser.AddParsedSubObject(hidden3)
        literal4 = __BuildControl__control143()
        parser.AddParsedSubObject(literal4)
        hidden4 = __BuildControl__control144()
        parser.AddParsedSubObject(hidden4)
        ' Whitespace-only literals like this reproduce the markup's line breaks. They change only
        ' HTML whitespace, but each takes a slot in the child collection, so adding or removing
        ' one shifts the positions of the controls after it.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        ' hidPRate is the last control in the first cell, added directly before the literal that
        ' closes that cell.
        hidPRate = __BuildControl__control145()
        parser.AddParsedSubObject(hidPRate)
        ' The rack literal switches the row to the ClsDescr cell and shows the rack description
        ' there.
        litRack = __BuildControl__control146()
        parser.AddParsedSubObject(litRack)
        ' From here on, the controls are hidden inputs inside the ClsDescr cell, separated by
        ' whitespace literals. They show nothing; their values are posted back with the form and
        ' can be read by client script.
        hidStripQty = __BuildControl__control147()
        parser.AddParsedSubObject(hidStripQty)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidSuCode = __BuildControl__control148()
        parser.AddParsedSubObject(hidSuCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidDocNo = __BuildControl__control149()
        parser.AddParsedSubObject(hidDocNo)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidDocDate = __BuildControl__control150()
        parser.AddParsedSubObject(hidDocDate)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidDocType = __BuildControl__control151()
        parser.AddParsedSubObject(hidDocType)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidItcSlno = __BuildControl__control152()
        parser.AddParsedSubObject(hidItcSlno)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidPurType = __BuildControl__control153()
        parser.AddParsedSubObject(hidPurType)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidMrpType = __BuildControl__control154()
        parser.AddParsedSubObject(hidMrpType)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidOriginalMrp = __BuildControl__control155()
        parser.AddParsedSubObject(hidOriginalMrp)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidTaxCode = __BuildControl__control156()
        parser.AddParsedSubObject(hidTaxCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidBoxQty = __BuildControl__control157()
        parser.AddParsedSubObject(hidBoxQty)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidBarCode = __BuildControl__control158()
        parser.AddParsedSubObject(hidBarCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidManBarCode = __BuildControl__control159()
        parser.AddParsedSubObject(hidManBarCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        hidItCode = __BuildControl__control160()
        parser.AddParsedSubObject(hidItCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        ' hidRack is the last hidden field in the row; the literal after it closes the cell.
        hidRack = __BuildControl__control161()
        parser.AddParsedSubObject(hidRack)
        ' Closes the ClsDescr cell and the row. The trailing indentation comes before whatever the
        ' repeater renders next.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control162(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
    End Sub
End Class
End Namespace
