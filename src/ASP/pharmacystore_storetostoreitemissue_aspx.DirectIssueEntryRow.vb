' Builds part of the control tree for a page that issues items from one store to another. This
' includes the footer template of a direct-issue repeater (a table row of input boxes, two image
' buttons and a bank of hidden inputs), the repeater itself, a template holding only static
' markup, and the first cells of a data-bound row showing an item's description, stock, quantity,
' batch and expiry. Each small builder returns a freshly configured control. The footer builder
' calls these builders in a fixed order and adds each result to its container between literal
' markup, so call order is render order. Data-bound pieces attach DataBinding handlers that read
' named columns from the current RepeaterItem's DataItem when the item is data-bound.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class pharmacystore_storetostoreitemissue_aspx
        Inherits Global.PharmacyStore_StoreToStoreItemIssue

        ''' <summary>
        ''' Builds the footer's hidden input with the ID hidfooterbatchqty. The debugger attribute
        ''' makes the debugger step over this method. Every hidden-input builder below follows the
        ''' same three steps and differs only in the ID it assigns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            ' Makes this page the control's template control, the same link a declared control
            ' gets to the page that contains it.
            hidden.TemplateControl = Me
            ' Writes the type through the attribute accessor, so it lands in the control's
            ' attribute collection as a declared attribute would.
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID only needs to be unique within the RepeaterItem naming container that hosts
            ' the footer. The rendered client id and name carry the repeater's prefix, so client
            ' script must use the prefixed form and not this bare ID.
            hidden.ID = "hidfooterbatchqty"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterdoctype"
            Return hidden
        End Function

        ''' <summary>
        ''' Same pattern as above: a new hidden input per call, so each footer instance owns its own
        ''' copy.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterdocno"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterdocdt"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooteritcslno"
            Return hidden
        End Function

        ''' <summary>
        ''' Hidden footer field hidfooterprate. Its value starts empty here, because the builder
        ''' sets only the type and the ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterprate"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterpurtype"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootermrptype"
            Return hidden
        End Function

        ''' <summary>
        ''' Hidden footer field hidfootermrprate. Like its siblings, it has no DataBinding handler,
        ''' so data-binding the footer does not fill it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootermrprate"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooteritnstrip"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooteritnbox"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootertxcode"
            Return hidden
        End Function

        ''' <summary>
        ''' Hidden footer field hidfooterorigmrp.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterorigmrp"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterbarcode"
            Return hidden
        End Function

        ''' <summary>
        ''' The ID hidfooterPQoh mixes upper and lower case. The rendered id keeps that exact
        ''' casing, so client-side lookups must match it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterPQoh"
            Return hidden
        End Function

        ''' <summary>
        ''' Hidden footer field hidfooterstockable.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control120() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterstockable"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfooterbatchrqd"
            Return hidden
        End Function

        ''' <summary>
        ''' This ID and the next use the shorter prefix hidfoot rather than hidfooter. Any lookup by
        ''' ID must use these exact spellings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootsalper"
            Return hidden
        End Function

        ''' <summary>
        ''' Last hidden field the footer adds. The footer builder places it just before the markup
        ''' that closes the row and the table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidfootitemslno"
            Return hidden
        End Function

        ''' <summary>
        ''' Fills the footer template's container each time the repeater instantiates its footer. It
        ''' builds every control and appends it through IParserAccessor, with literal markup in
        ''' between, so the order of these calls is the rendered order. Moving a call moves that
        ''' control into a different table cell. The local variables only hold each control between
        ''' building and adding; nothing else reads them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal container As Control)
            Dim ctl91, ctl100, ctl101 As HtmlInputText
            Dim ctl102, ctl103 As ImageButton
            Dim ctl104, ctl105, ctl106, ctl107, ctl108, ctl109, ctl92, ctl110, ctl111, ctl112, ctl113, ctl114, ctl115, ctl116, ctl117, ctl118, ctl119 As HtmlInputHidden
            Dim ctl93 As HtmlInputText
            Dim ctl120, ctl121, ctl122, ctl123, ctl94 As HtmlInputHidden
            Dim ctl95, ctl96 As HtmlInputText
            Dim ctl97 As HtmlInputHidden
            Dim ctl98, ctl99 As HtmlInputText
            ' The container is treated as a parser accessor because AddParsedSubObject is how
            ' declared children join a template container.
            Dim parser As IParserAccessor = container
            ' The opening markup of the footer comes from the page's embedded string resource
            ' rather than an inline string.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64610, 269, True))
            ctl91 = __BuildControl__control91()
            parser.AddParsedSubObject(ctl91)
            ' Whitespace literals are appended only to reproduce the markup's layout; removing
            ' them changes the HTML output but no behaviour of the controls.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' The hidden input built by control92 shares the first cell with the control91 text
            ' box because it is added before the literal that closes that cell.
            ctl92 = __BuildControl__control92()
            parser.AddParsedSubObject(ctl92)
            ' Closes the first cell and opens a 25% wide cell; the next two controls render inside
            ' it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & vbCrLf & "                                            <td style=""width: 25%;"">" & vbCrLf & "                                                "))
            ctl93 = __BuildControl__control93()
            parser.AddParsedSubObject(ctl93)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl94 = __BuildControl__control94()
            parser.AddParsedSubObject(ctl94)
            ' Closes that cell and opens a right-aligned 5% cell for control95.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right;"">" & vbCrLf & "                                                "))
            ctl95 = __BuildControl__control95()
            parser.AddParsedSubObject(ctl95)
            ' Opens a left-aligned 10% cell that holds the control96 text box and the hidden input
            ' from control97 together.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;text-align:left;"">" & vbCrLf & "                                                "))
            ctl96 = __BuildControl__control96()
            parser.AddParsedSubObject(ctl96)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl97 = __BuildControl__control97()
            parser.AddParsedSubObject(ctl97)
            ' The next four literals each close one cell and open another 5% cell, giving
            ' control98, control99, control100 and control101 a cell each.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            ctl98 = __BuildControl__control98()
            parser.AddParsedSubObject(ctl98)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            ctl99 = __BuildControl__control99()
            parser.AddParsedSubObject(ctl99)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            ctl100 = __BuildControl__control100()
            parser.AddParsedSubObject(ctl100)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            ctl101 = __BuildControl__control101()
            parser.AddParsedSubObject(ctl101)
            ' The last cell holds both image buttons and every remaining hidden input, which
            ' occupy no visible space, so the row's visible layout is set by the cells before it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            " & vbCrLf & "                                            <td style=""width: 4%; padding-top: 8px; padding-left: 4px;"">" & vbCrLf & "                                                "))
            ctl102 = __BuildControl__control102()
            parser.AddParsedSubObject(ctl102)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl103 = __BuildControl__control103()
            parser.AddParsedSubObject(ctl103)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' From here on, each builder call is followed by a whitespace literal. Removing a call
            ' drops that control from the footer and makes any later reference to its ID in this
            ' footer find nothing.
            ctl104 = __BuildControl__control104()
            parser.AddParsedSubObject(ctl104)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl105 = __BuildControl__control105()
            parser.AddParsedSubObject(ctl105)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl106 = __BuildControl__control106()
            parser.AddParsedSubObject(ctl106)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl107 = __BuildControl__control107()
            parser.AddParsedSubObject(ctl107)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl108 = __BuildControl__control108()
            parser.AddParsedSubObject(ctl108)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl109 = __BuildControl__control109()
            parser.AddParsedSubObject(ctl109)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl110 = __BuildControl__control110()
            parser.AddParsedSubObject(ctl110)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl111 = __BuildControl__control111()
            parser.AddParsedSubObject(ctl111)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl112 = __BuildControl__control112()
            parser.AddParsedSubObject(ctl112)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl113 = __BuildControl__control113()
            parser.AddParsedSubObject(ctl113)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl114 = __BuildControl__control114()
            parser.AddParsedSubObject(ctl114)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl115 = __BuildControl__control115()
            parser.AddParsedSubObject(ctl115)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl116 = __BuildControl__control116()
            parser.AddParsedSubObject(ctl116)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl117 = __BuildControl__control117()
            parser.AddParsedSubObject(ctl117)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl118 = __BuildControl__control118()
            parser.AddParsedSubObject(ctl118)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl119 = __BuildControl__control119()
            parser.AddParsedSubObject(ctl119)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl120 = __BuildControl__control120()
            parser.AddParsedSubObject(ctl120)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl121 = __BuildControl__control121()
            parser.AddParsedSubObject(ctl121)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl122 = __BuildControl__control122()
            parser.AddParsedSubObject(ctl122)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctl123 = __BuildControl__control123()
            parser.AddParsedSubObject(ctl123)
            ' Closes the final cell, the row and a table, so the footer's markup depends on the
            ' resource-based literal at the top opening them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Creates the direct-issue repeater and wires its three templates to builder methods. The
        ''' page field is assigned before the templates are set, so the field and the returned
        ''' object are the same instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptDirectIssue() As Repeater
            Dim rpt As New Repeater()
            RptDirectIssue = rpt
            ' CompiledTemplateBuilder defers to the given method. The repeater calls it once for
            ' the header, once per data row for the item template, and once for the footer when it
            ' builds its items.
            rpt.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control54))
            rpt.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control55))
            ' The footer uses control90 above, so every control that method builds appears only
            ' inside the footer item, not in data rows.
            rpt.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control90))
            rpt.ID = "RptDirectIssue"
            ' The repeater starts hidden and renders nothing, footer included, until its Visible
            ' property is set to true.
            rpt.Visible = False
            Return rpt
        End Function

        ''' <summary>
        ''' A template whose whole content is one block of static markup from the page's resource.
        ''' It creates no controls that can be found by ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control124(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64879, 1731, True))
        End Sub

        ''' <summary>
        ''' Builds the literal for the first cells of a data-bound row. A DataBoundLiteralControl
        ''' renders static string 0, bound string 0, static string 1, bound string 1 and so on,
        ''' ending with the last static string. Five static and four bound slots therefore produce
        ''' four cells, each value sitting just after the markup that opens its cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(5, 4)
            literal.TemplateControl = Me
            ' The row and the description cell open here. The 17% width and the ClsDescr class
            ' come straight from this markup.
            literal.SetStaticString(0, vbCrLf & "                                        <tr bgcolor=""#f4f4f4"">" & vbCrLf & "                                            <td class=""ClsDescr"" style=""width: 17%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 3%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class=""ClsDescr"" style=""width: 15%;"">" & vbCrLf & "                                                ")
            ' Trailing whitespace only. The description and stock cells are closed by the static
            ' strings, but the batch cell stays open for the hidden input that follows.
            literal.SetStaticString(4, vbCrLf & "                                                ")
            ' The bound strings stay empty until the DataBinding event fires. The literal renders
            ' no values if the row is never data-bound.
            AddHandler literal.DataBinding, AddressOf __DataBind__control126
            Return literal
        End Function

        ''' <summary>
        ''' Fills the four bound slots when the row is data-bound. The sender's binding container is
        ''' the RepeaterItem, and its DataItem is read by column name through a late-bound default
        ''' property. The bound row must therefore expose ITC_DESC, Qoh, SIN_QTY and ITC_BATCHNO
        ''' that way.
        ''' </summary>
        Public Sub __DataBind__control126(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Convert.ToString turns a DBNull description into an empty string, so a missing
            ' description renders as an empty cell rather than failing.
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
            ' A DBNull stock value is replaced by 0 before CDbl. FormatNumber then pads to
            ' QtyDecimal places and turns digit grouping off. With QtyDecimal = 2, a Qoh of 1234.5
            ' renders as "1234.50" and a missing one as "0.00". The decimal separator follows the
            ' current culture.
            target.SetDataBoundString(1, Convert.ToString(FormatNumber(CDbl(If(IsDBNull(Container.DataItem("Qoh")), 0, Container.DataItem("Qoh"))), QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
            ' Unlike Qoh, SIN_QTY has no DBNull guard, so rows bound here must carry a numeric
            ' issue quantity. With QtyDecimal = 0, a value of 7.6 renders as "8" because
            ' FormatNumber rounds.
            target.SetDataBoundString(2, Convert.ToString(FormatNumber(CDbl(Container.DataItem("SIN_QTY")), QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
            ' The batch number shown here is the same column the hidBatchNo hidden input carries,
            ' so the visible cell and the posted value come from one source.
            target.SetDataBoundString(3, Convert.ToString(Container.DataItem("ITC_BATCHNO"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden input that carries the row's batch number. A new one is built for each
        ''' RepeaterItem, so every row posts its own value under the item's naming-container prefix.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBatchNo"
            ' Without this handler, the hidden input would post an empty batch number.
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control127
            Return hidden
        End Function

        ''' <summary>
        ''' Copies ITC_BATCHNO into the hidden input. A DBNull batch becomes an empty string through
        ''' Convert.ToString.
        ''' </summary>
        Public Sub __DataBinding__control127(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ITC_BATCHNO"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Literal with one bound slot between two static strings. It closes the batch cell, opens
        ''' a 15% cell for the expiry date, and leaves that cell open for the hidExpDate hidden
        ''' input.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            ' The expiry text appears only after data binding; before that the cell between the
            ' two static strings is empty.
            AddHandler literal.DataBinding, AddressOf __DataBind__control128
            Return literal
        End Function

        ''' <summary>
        ''' Shows the row's expiry date. A DBNull ITD_EXPDATE yields an empty string. Any other
        ''' value goes through CDate and then GenFunction.GetDateString with the pattern
        ''' "dd/MM/yyyy", using a new GenFunction instance per call.
        ''' </summary>
        Public Sub __DataBind__control128(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The same expression is repeated in the hidExpDate binding below. Changing the format
            ' in one place and not the other would make the displayed date differ from the posted
            ' one.
            target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(Container.DataItem("ITD_EXPDATE")), (New GenFunction()).GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden input that posts the row's expiry date alongside the visible cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control129() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidExpDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control129
            Return hidden
        End Function

        Public Sub __DataBinding__control129(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Builds the value exactly as the visible expiry cell does, so a row with no expiry
            ' date posts an empty string.
            target.Value = Convert.ToString(If(Not IsDBNull(Container.DataItem("ITD_EXPDATE")), (New GenFunction()).GetDateString(CDate(Container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Literal with one bound slot. Static string 0 closes the expiry cell and opens a 5% cell,
        ''' and the bound value renders after it, followed by trailing whitespace.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                " & vbCrLf & "                                                 ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            ' As with the other literals, the bound slot is filled only when this handler runs
            ' during the row's data binding.
            AddHandler literal.DataBinding, AddressOf __DataBind__control130
            Return literal
        End Function

    End Class

End Namespace
