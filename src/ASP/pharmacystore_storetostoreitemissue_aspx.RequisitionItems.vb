Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class pharmacystore_storetostoreitemissue_aspx
        Inherits Global.PharmacyStore_StoreToStoreItemIssue

        ''' <summary>
        ''' Builds the per-row controls of the page's item repeaters. Each builder function creates
        ''' one hidden input or data-bound literal, hooks its DataBinding handler and returns it.
        ''' The template methods then add those controls, with fixed whitespace and closing tags, to
        ''' a template container in the order they render. __BuildControlRptItemDetails stores a new
        ''' Repeater in RptItemDetails and wraps the header, item and footer methods as compiled
        ''' templates, which the repeater runs when it builds its rows. At bind time each handler
        ''' casts its BindingContainer to RepeaterItem and copies one column of that row's DataItem
        ''' into its control, formatted with the current culture, so nothing is filled until
        ''' DataBind runs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            ' The type is written through IAttributeAccessor, the same path a markup attribute
            ' takes, so it lands in the control's attribute collection and is rendered with the
            ' tag.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Every row gets a field with this same server ID. RepeaterItem is a naming container,
            ' so server code reads one row's value with FindControl("hidOriginalMrp") on that
            ' item, and the rendered client ids still differ from row to row.
            __ctrl.ID = "hidOriginalMrp"
            ' The handler runs only when the repeater or a parent is data-bound. On a postback
            ' that does not rebind, the field holds whatever value the browser posted back
            ' instead.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
            Return __ctrl
        End Function

        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' The cast assumes the field sits directly in a repeater item. Placed in any other
            ' kind of container, CType throws InvalidCastException at bind time.
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' DataItem is an Object indexed by column name through late binding, so a missing
            ' column fails only at bind time. A DBNull or Nothing value becomes an empty string. A
            ' decimal price follows the current culture's separator: 12.5 renders as "12,5" under
            ' a culture that uses a decimal comma.
            target.Value = Convert.ToString(Container.DataItem("ITN_ORIGINALMRP"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidTaxCode gives each row its own copy of the row's TX_CODE value.
            __ctrl.ID = "hidTaxCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control44
            Return __ctrl
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' An integer code passes through Convert.ToString as plain digits with no group
            ' separators, whatever the culture, so 1200 stays "1200".
            target.Value = Convert.ToString(Container.DataItem("TX_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidBoxQty keeps the row's ITN_PACK value alongside the other per-row fields.
            __ctrl.ID = "hidBoxQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control45
            Return __ctrl
        End Function

        Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' If ITN_PACK arrives as a Decimal, its scale is kept in the text. A stored 10.00
            ' renders as "10.00", or "10,00" in a decimal-comma culture, rather than "10".
            target.Value = Convert.ToString(Container.DataItem("ITN_PACK"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidBarCode holds PDN_BARCODE for the row.
            __ctrl.ID = "hidBarCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control46
            Return __ctrl
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' When the column is already a string, Convert.ToString returns it unchanged, so the
            ' barcode text reaches the field exactly as stored.
            target.Value = Convert.ToString(Container.DataItem("PDN_BARCODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidManBarCode is a second barcode field, filled from ITC_MANUBARCODE rather than
            ' PDN_BARCODE.
            __ctrl.ID = "hidManBarCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control47
            Return __ctrl
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' An empty or null ITC_MANUBARCODE yields an empty field value, not an error.
            target.Value = Convert.ToString(Container.DataItem("ITC_MANUBARCODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidItCode carries IT_CODE. The same column is also bound into hiditemitcode by
            ' __DataBinding__control57.
            __ctrl.ID = "hidItCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control48
            Return __ctrl
        End Function

        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The late-bound lookup works for any DataItem that exposes a string-keyed default
            ' indexer for this column name.
            target.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hiditcDesc keeps the description value that the row's visible text cannot post back.
            __ctrl.ID = "hiditcDesc"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control49
            Return __ctrl
        End Function

        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ITC_DESC is read here and also by __DataBind__control56 and
            ' __DataBinding__control58, so renaming the column means changing all three.
            target.Value = Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidrakdesc is filled from RKC_DESC.
            __ctrl.ID = "hidrakdesc"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control50
            Return __ctrl
        End Function

        Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' With no value for RKC_DESC, the field renders with an empty value.
            target.Value = Convert.ToString(Container.DataItem("RKC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidBatchAdded is the only field in this group whose column name, BatchAdded, is
            ' mixed case.
            __ctrl.ID = "hidBatchAdded"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control51
            Return __ctrl
        End Function

        Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' If BatchAdded holds a Boolean, Convert.ToString gives "True" or "False" in every
            ' culture, so any code comparing the field must match that exact casing.
            target.Value = Convert.ToString(Container.DataItem("BatchAdded"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidSrNo is the last hidden field appended to the item row.
            __ctrl.ID = "hidSrNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return __ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' SRC_SLNO comes from the data, unlike the visible serial number elsewhere, which is
            ' computed from ItemIndex.
            target.Value = Convert.ToString(Container.DataItem("SRC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template body. The repeater calls it once per data row with a new RepeaterItem as
        ''' the container, and it appends children in exactly the order they render.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim __ctrl14 As DataBoundLiteralControl = Me.__BuildControl__control14()
            ' AddParsedSubObject adds each child to the item's control tree in call order, so
            ' moving a line moves that element in the HTML and in the item's Controls collection.
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl14)
            Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl15)
            ' These literals only reproduce the markup's line breaks and indentation. Between
            ' hidden inputs they change the page source but not what is displayed.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl16 As HtmlInputHidden = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl17 As HtmlInputHidden = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl18 As HtmlInputHidden = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl19 As HtmlInputHidden = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl20 As HtmlInputHidden = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(__ctrl20)
            Dim __ctrl21 As DataBoundLiteralControl = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__ctrl21)
            Dim __ctrl22 As HtmlInputHidden = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(__ctrl22)
            ' This literal closes the current cell and opens a 5%-wide right-aligned cell. The
            ' text input from __BuildControl__control23 and every control after it render inside
            ' this second cell.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right;padding-right:5px;"">" & vbCrLf & "                                                "))
            Dim __ctrl23 As HtmlInputText = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(__ctrl23)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl24 As HtmlInputHidden = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(__ctrl24)
            Dim __ctrl25 As DataBoundLiteralControl = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(__ctrl25)
            Dim __ctrl26 As HtmlInputHidden = Me.__BuildControl__control26()
            __parser.AddParsedSubObject(__ctrl26)
            Dim __ctrl27 As DataBoundLiteralControl = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(__ctrl27)
            Dim __ctrl28 As HtmlInputHidden = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(__ctrl28)
            Dim __ctrl29 As DataBoundLiteralControl = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(__ctrl29)
            Dim __ctrl30 As HtmlInputHidden = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(__ctrl30)
            Dim __ctrl31 As DataBoundLiteralControl = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(__ctrl31)
            Dim __ctrl32 As HtmlInputHidden = Me.__BuildControl__control32()
            __parser.AddParsedSubObject(__ctrl32)
            ' From here the cell holds only hidden fields separated by whitespace, apart from the
            ' literal from __BuildControl__control34.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl33 As HtmlInputHidden = Me.__BuildControl__control33()
            __parser.AddParsedSubObject(__ctrl33)
            Dim __ctrl34 As DataBoundLiteralControl = Me.__BuildControl__control34()
            __parser.AddParsedSubObject(__ctrl34)
            Dim __ctrl35 As HtmlInputHidden = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(__ctrl35)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl36 As HtmlInputHidden = Me.__BuildControl__control36()
            __parser.AddParsedSubObject(__ctrl36)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl37 As HtmlInputHidden = Me.__BuildControl__control37()
            __parser.AddParsedSubObject(__ctrl37)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl38 As HtmlInputHidden = Me.__BuildControl__control38()
            __parser.AddParsedSubObject(__ctrl38)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl39 As HtmlInputHidden = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(__ctrl39)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl40 As HtmlInputHidden = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(__ctrl40)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl41 As HtmlInputHidden = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl41)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl42 As HtmlInputHidden = Me.__BuildControl__control42()
            __parser.AddParsedSubObject(__ctrl42)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' The ten fields built in this file, control43 to control52, are appended last, from
            ' hidOriginalMrp through hidSrNo, each bound on its own when the item binds.
            Dim __ctrl43 As HtmlInputHidden = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(__ctrl43)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl44 As HtmlInputHidden = Me.__BuildControl__control44()
            __parser.AddParsedSubObject(__ctrl44)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl45 As HtmlInputHidden = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(__ctrl45)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl46 As HtmlInputHidden = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(__ctrl46)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl47 As HtmlInputHidden = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(__ctrl47)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl48 As HtmlInputHidden = Me.__BuildControl__control48()
            __parser.AddParsedSubObject(__ctrl48)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl49 As HtmlInputHidden = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl49)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl50 As HtmlInputHidden = Me.__BuildControl__control50()
            __parser.AddParsedSubObject(__ctrl50)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl51 As HtmlInputHidden = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(__ctrl51)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl52 As HtmlInputHidden = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(__ctrl52)
            ' The closing literal ends the cell and the table row. One row is emitted per item, so
            ' an unbalanced td or tr edit here would break every row of the table.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Footer template. It runs once after the items, and its only content is the closing table
        ''' tag, so the table markup the repeater emits before it stays well formed. A repeater
        ''' bound to an empty source still renders its header and footer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptItemDetails() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            ' The field is assigned before the templates are attached, so page code reaches this
            ' instance through RptItemDetails. No template is instantiated yet.
            Me.RptItemDetails = __ctrl
            ' CompiledTemplateBuilder only holds the build delegate. The repeater invokes it with
            ' a fresh container each time it instantiates the template: once for the header, once
            ' per row for the item and once for the footer.
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ' No AlternatingItemTemplate is set, so the repeater uses this item template for
            ' alternating rows too, and every row gets the same markup and hidden fields.
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control53))
            __ctrl.ID = "RptItemDetails"
            ' Visible is True, so the repeater renders unless page code hides it later.
            __ctrl.Visible = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Template whose only content is one literal. Its text is read from the page's string
        ''' resource at the given offset and length, so it cannot be changed from this method.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62634, 1976, True))
        End Sub

        ''' <summary>
        ''' Builds the literal that opens each row of this template and shows its serial number and
        ''' description.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            ' The arguments give three static strings and two data-bound strings, rendered
            ' alternately: static 0, bound 0, static 1, bound 1, static 2.
            __ctrl = New DataBoundLiteralControl(3, 2)
            __ctrl.TemplateControl = Me
            ' Static 0 opens a tinted row with the ItemClass class and a 1%-wide first cell, where
            ' the serial number goes.
            __ctrl.SetStaticString(0, vbCrLf & "                                        <tr bgcolor=""#f0efef"" class=""ItemClass"">" & vbCrLf & "                                            <td style=""width: 1%"">" & vbCrLf & "                                                ")
            ' Static 1 closes the serial cell and opens a 25%-wide cell, where the description
            ' goes.
            __ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 25%;"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(2, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control56
            Return __ctrl
        End Function

        Public Sub __DataBind__control56(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so adding 1 numbers rows from 1. The item at index 3 shows
            ' "4", and the count restarts on each bind.
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
            ' The description is put into the 25% cell as literal text, and a null ITC_DESC leaves
            ' the cell empty.
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hiditemitcode lets a row's item code be read back by FindControl after a postback,
            ' like the fields of the item template above.
            __ctrl.ID = "hiditemitcode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57
            Return __ctrl
        End Function

        Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' This IT_CODE lookup has the same late binding and empty-on-null behaviour as the one
            ' for hidItCode.
            target.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hiditemitcdesc repeats the description that the literal from
            ' __BuildControl__control56 already shows, in a form that posts back.
            __ctrl.ID = "hiditemitcdesc"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control58
            Return __ctrl
        End Function

        Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Same ITC_DESC source as the visible description, so the hidden and visible values
            ' cannot differ for the same bind.
            target.Value = Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            ' Two static strings around one data-bound string: static 0, the batch text, then
            ' static 1.
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            ' Static 0 closes the description cell and opens a 10%-wide cell that holds the batch
            ' number.
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control59
            Return __ctrl
        End Function

        Public Sub __DataBind__control59(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ITC_BATCH is written as plain text, and hiditembatchno below carries the same value
            ' as a field that posts back.
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITC_BATCH"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hiditembatchno follows the visible batch text in the same cell.
            __ctrl.ID = "hiditembatchno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60
            Return __ctrl
        End Function

        Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' A batch stored as text is copied unchanged, and a null batch gives an empty field
            ' value.
            target.Value = Convert.ToString(Container.DataItem("ITC_BATCH"), CultureInfo.CurrentCulture)
        End Sub
    End Class
End Namespace
