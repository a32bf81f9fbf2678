Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
    Partial Public Class pharmacystore_storetostoreitemissue_aspx
        Inherits Global.PharmacyStore_StoreToStoreItemIssue

        ''' <summary>
        ''' Shows one rate per row, and the page-wide hdnAmountType value picks which one: "M" shows
        ''' ITN_MRP, and any other value, including empty, shows ITN_PRATE. FormatNumber rounds the
        ''' rate to InveDecimal places and does not group thousands, because the last argument is
        ''' TriState.False. For example, with the "M" mode, an MRP of 1234.5 and InveDecimal of 2,
        ''' the text is "1234.50". A DBNull rate shows an empty string, so the cell renders blank
        ''' rather than failing in CDbl.
        ''' </summary>
        Public Sub __DataBind__control130(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            Dim text As String
            ' The mode is read when each item binds, so hdnAmountType must already hold its value
            ' before the repeater's DataBind runs.
            If hdnAmountType.Value <> "M" Then
                If Not IsDBNull(container.DataItem("ITN_PRATE")) Then
                    text = FormatNumber(CDbl(container.DataItem("ITN_PRATE")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Else
                    text = ""
                End If
            Else
                If Not IsDBNull(container.DataItem("ITN_MRP")) Then
                    text = FormatNumber(CDbl(container.DataItem("ITN_MRP")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False)
                Else
                    text = ""
                End If
            End If
            ' Slot 0 is the only data-bound slot of this literal; it renders between the literal's
            ' static strings.
            literal.SetDataBoundString(0, Convert.ToString(text, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As HtmlInputHidden
            ' Creates a fresh hidden input for every repeater item. RepeaterItem is a naming
            ' container, so the fixed ID is qualified per row in the rendered client ID.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            ' Ties the control to this page, so that template-relative lookups resolve against the
            ' page.
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidMrpRate"
            ' The value is only filled when the owning item data-binds; before that, the hidden
            ' input is empty.
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control131
            Return hidden
        End Function

        ''' <summary>
        ''' Copies the raw MRP into hidMrpRate without the InveDecimal rounding used for the visible
        ''' text, so client code gets the unrounded number. For example, 12.5 becomes "12.5",
        ''' written with the current culture's decimal separator.
        ''' </summary>
        Public Sub __DataBinding__control131(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hidden.BindingContainer, RepeaterItem)
            Dim value As Object
            ' A DBNull MRP is stored as an empty string rather than the text of DBNull, so client
            ' code can test for "" to find a missing rate.
            If Not IsDBNull(container.DataItem("ITN_MRP")) Then
                value = container.DataItem("ITN_MRP")
            Else
                value = ""
            End If
            hidden.Value = Convert.ToString(value, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPurRate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control132
            Return hidden
        End Function

        ''' <summary>
        ''' Mirrors the MRP handler for the purchase rate: the unformatted ITN_PRATE goes into
        ''' hidPurRate, or "" when the column is DBNull. Both rates are emitted whatever the amount
        ''' mode, so client script can switch modes without a round trip.
        ''' </summary>
        Public Sub __DataBinding__control132(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hidden.BindingContainer, RepeaterItem)
            Dim value As Object
            If Not IsDBNull(container.DataItem("ITN_PRATE")) Then
                value = container.DataItem("ITN_PRATE")
            Else
                value = ""
            End If
            hidden.Value = Convert.ToString(value, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control125(ByVal ctrl As Control)
            ' Builds the controls for one repeater row. Each call makes a new set of controls, one
            ' set for every data item.
            Dim literal1 As DataBoundLiteralControl = __BuildControl__control126()
            Dim hidden1 As HtmlInputHidden
            Dim literal2 As DataBoundLiteralControl
            Dim hidden2 As HtmlInputHidden
            Dim literal3 As DataBoundLiteralControl
            Dim hidden3, hidden4 As HtmlInputHidden
            ' The order of the AddParsedSubObject calls below is the order of rendering. Each
            ' literal carries the static markup that sits between the controls, so reordering or
            ' dropping a call breaks the row's table structure.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literal1)
            hidden1 = __BuildControl__control127()
            parser.AddParsedSubObject(hidden1)
            literal2 = __BuildControl__control128()
            parser.AddParsedSubObject(literal2)
            hidden2 = __BuildControl__control129()
            parser.AddParsedSubObject(hidden2)
            literal3 = __BuildControl__control130()
            parser.AddParsedSubObject(literal3)
            hidden3 = __BuildControl__control131()
            parser.AddParsedSubObject(hidden3)
            ' Whitespace literal that keeps the rendered markup laid out like the template between
            ' the two hidden inputs.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hidden4 = __BuildControl__control132()
            parser.AddParsedSubObject(hidden4)
            ' Closes the cell and the table row, so each item emits exactly one complete row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control133(ByVal ctrl As Control)
            Dim parser As IParserAccessor = ctrl
            ' The footer template only closes the table element, so the header and every item row
            ' render inside a single table.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptItemDetailss() As Repeater
            ' Wires the header, item and footer builders as compiled templates. The repeater calls
            ' the item builder once per data item when it binds.
            Dim rpt As Repeater = New Repeater()
            ' The page field is set before configuration, so page code that refers to
            ' RptItemDetailss works with this same instance.
            RptItemDetailss = rpt
            rpt.HeaderTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control124)
            rpt.ItemTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control125)
            rpt.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control133)
            rpt.ID = "RptItemDetailss"
            ' Starts hidden: nothing in the repeater renders until other code sets Visible to
            ' True, even if it has been bound.
            rpt.Visible = False
            Return rpt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblPrevissQty() As HtmlGenericControl
            ' Renders a plain HTML label element rather than a server Label. Its text is the
            ' literal child added below.
            Dim label As HtmlGenericControl = New HtmlGenericControl("label")
            lblPrevissQty = label
            label.ID = "lblPrevissQty"
            CType(label, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 ")
            CType(label, IAttributeAccessor).SetAttribute("style", "border-radius: 5px; margin-left: 3px !important;")
            Dim parser As IParserAccessor = label
            ' The initial text is "0", preceded by a line break and indentation. Code that
            ' replaces the label's content must replace this literal child, or the 0 will still
            ' render.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidPrevissQty() As HtmlInputHidden
            ' Hidden companion of lblPrevissQty. No DataBinding handler is attached, so its value
            ' comes only from a post back or from code that sets it.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidPrevissQty = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPrevissQty"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblBalQty() As HtmlGenericControl
            ' Same pattern as lblPrevissQty: a styled label element that starts showing "0",
            ' paired with the hidBalQty hidden input below.
            Dim label As HtmlGenericControl = New HtmlGenericControl("label")
            lblBalQty = label
            label.ID = "lblBalQty"
            CType(label, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 ")
            CType(label, IAttributeAccessor).SetAttribute("style", "border-radius: 5px; margin-left: 3px !important;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidBalQty() As HtmlInputHidden
            ' Holds the balance quantity for the post back. As with the other summary hidden
            ' inputs, no TemplateControl or binding handler is set here, since it lives on the
            ' page and not inside a template.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidBalQty = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBalQty"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblQtyinPack() As HtmlGenericControl
            ' Label for the pack quantity, styled the same as the other red summary boxes and
            ' starting at "0".
            Dim label As HtmlGenericControl = New HtmlGenericControl("label")
            lblQtyinPack = label
            label.ID = "lblQtyinPack"
            CType(label, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 ")
            CType(label, IAttributeAccessor).SetAttribute("style", "border-radius: 5px; margin-left: 3px !important;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidQtyinPack() As HtmlInputHidden
            ' Hidden counterpart of lblQtyinPack, posting the pack quantity back with the form.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidQtyinPack = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidQtyinPack"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblQtyinBox() As HtmlGenericControl
            ' Label for the box quantity, the last of the four label and hidden pairs that share
            ' the RedBoxValue styling.
            Dim label As HtmlGenericControl = New HtmlGenericControl("label")
            lblQtyinBox = label
            label.ID = "lblQtyinBox"
            CType(label, IAttributeAccessor).SetAttribute("class", "RedBoxValue FS14 ")
            CType(label, IAttributeAccessor).SetAttribute("style", "border-radius: 5px; margin-left: 3px !important;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidQtyinBox() As HtmlInputHidden
            ' Hidden counterpart of lblQtyinBox.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidQtyinBox = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidQtyinBox"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control134(ByVal ctrl As Control)
            Dim parser As IParserAccessor = ctrl
            ' The header markup is taken from the page's resource block rather than from an inline
            ' string, so this builder adds one literal and no server controls.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(66610, 1631, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control136() As HtmlInputCheckBox
            ' Per-row batch selection checkbox. It has no binding handler, so it always starts
            ' unchecked on a fresh bind.
            Dim checkBox As HtmlInputCheckBox = New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkSelBatch"
            ' Passes the clicked checkbox element itself to the client function CheckQuantity.
            ' That function must exist in the page's script, or every click raises a script error.
            CType(checkBox, IAttributeAccessor).SetAttribute("onclick", "CheckQuantity(this);")
            Return checkBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control137() As DataBoundLiteralControl
            ' Two static strings around one data-bound string: the render order is static 0, bound
            ' 0, static 1. Here static 0 closes the checkbox cell and opens the description cell.
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsDescr"" style=""width: 15%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control137
            Return literal
        End Function

        Public Sub __DataBind__control137(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            ' There is no DBNull check here. A DBNull batch number converts to an empty string, so
            ' the cell shows nothing.
            literal.SetDataBoundString(0, Convert.ToString(container.DataItem("ITC_BATCHNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control138() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBatchNo"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control138
            Return hidden
        End Function

        Public Sub __DataBinding__control138(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hidden.BindingContainer, RepeaterItem)
            ' Stores the same batch number as the visible cell, so the post back can identify
            ' which batch a checked row refers to.
            hidden.Value = Convert.ToString(container.DataItem("ITC_BATCHNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control139() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the batch cell and opens the expiry-date cell, which is 15% wide.
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control139
            Return literal
        End Function

        Public Sub __DataBind__control139(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            Dim text As String
            ' The DBNull check guards the CDate conversion. A missing expiry date renders as an
            ' empty cell instead of raising an error.
            If Not IsDBNull(container.DataItem("ITD_EXPDATE")) Then
                ' A new GenFunction is created for each bound row. The visible text is whatever
                ' GetDateString returns for the "dd/MM/yyyy" pattern.
                Dim gen As GenFunction = New GenFunction()
                text = gen.GetDateString(CDate(container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy")
            Else
                text = ""
            End If
            literal.SetDataBoundString(0, Convert.ToString(text, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control140() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidExpDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control140
            Return hidden
        End Function

        ''' <summary>
        ''' Uses the same conversion and pattern as the visible expiry cell, so the hidden value and
        ''' the displayed date always match for a row.
        ''' </summary>
        Public Sub __DataBinding__control140(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hidden.BindingContainer, RepeaterItem)
            Dim text As String
            If Not IsDBNull(container.DataItem("ITD_EXPDATE")) Then
                Dim gen As GenFunction = New GenFunction()
                text = gen.GetDateString(CDate(container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy")
            Else
                text = ""
            End If
            hidden.Value = Convert.ToString(text, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the expiry cell and opens a right-aligned quantity cell.
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control141
            Return literal
        End Function

        Public Sub __DataBind__control141(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            Dim value As Object
            ' The quantity is rendered as stored, without InveDecimal rounding. For example, a
            ' value of 10 renders as "10", and DBNull renders as "".
            If Not IsDBNull(container.DataItem("ITN_QTY")) Then
                value = container.DataItem("ITN_QTY")
            Else
                value = ""
            End If
            literal.SetDataBoundString(0, Convert.ToString(value, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control142() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBatchQty"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control142
            Return hidden
        End Function

        ''' <summary>
        ''' Posts the row's batch quantity back as the raw value, so server code receives the same
        ''' number the cell displays.
        ''' </summary>
        Public Sub __DataBinding__control142(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hidden.BindingContainer, RepeaterItem)
            Dim value As Object
            If Not IsDBNull(container.DataItem("ITN_QTY")) Then
                value = container.DataItem("ITN_QTY")
            Else
                value = ""
            End If
            hidden.Value = Convert.ToString(value, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control143() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the quantity cell and opens a right-aligned MRP cell with right padding.
            literal.SetStaticString(0, vbCrLf & "                                  " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right;padding-right:5px;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control143
            Return literal
        End Function

        Public Sub __DataBind__control143(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(literal.BindingContainer, RepeaterItem)
            Dim text As String
            ' Unlike the rate cell in the other item template, this column always shows MRP
            ' whatever hdnAmountType holds. It uses the same InveDecimal rounding without
            ' grouping, so 99.456 with InveDecimal 2 shows "99.46".
            If Not IsDBNull(container.DataItem("ITN_MRP")) Then
                text = FormatNumber(CDbl(container.DataItem("ITN_MRP")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False)
            Else
                text = ""
            End If
            literal.SetDataBoundString(0, Convert.ToString(text, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidMrpRate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control144
            Return hidden
        End Function

        ''' <summary>
        ''' Stores the raw, unrounded MRP for client script, matching the hidMrpRate input built for
        ''' the other template's rows.
        ''' </summary>
        Public Sub __DataBinding__control144(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hidden.BindingContainer, RepeaterItem)
            Dim value As Object
            If Not IsDBNull(container.DataItem("ITN_MRP")) Then
                value = container.DataItem("ITN_MRP")
            Else
                value = ""
            End If
            hidden.Value = Convert.ToString(value, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control145() As HtmlInputHidden
            ' Per-row hidden purchase rate. It is created with its own DataBinding handler, so its
            ' value is set only when its row binds.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPurRate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control145
            Return hidden
        End Function

    End Class
End Namespace
