' Builds the server controls for a repeater row and its footer on a page that issues items from
' one pharmacy store to another. In each row, a build function creates a hidden input, gives it a
' fixed ID and attaches a DataBinding handler. When the row is data-bound, that handler copies one
' column of the row's DataItem, or the row's position, into the field as text. The row builder
' adds these controls to the row container in a fixed order, with whitespace literals between them
' and closing table markup at the end. The footer builders create entry boxes, read-only displays
' and command image buttons; none of them is data-bound.
Namespace ASP

    Partial Public Class pharmacystore_storetostoreitemissue_aspx
        Inherits Global.PharmacyStore_StoreToStoreItemIssue

        ''' <summary>
        ''' Runs when the TX_CODE hidden field is data-bound. It reads the row's data through the
        ''' field's binding container, so the field must sit directly inside a RepeaterItem when
        ''' DataBind reaches it.
        ''' </summary>
        Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            ' BindingContainer is the nearest naming container that takes part in data binding. If
            ' the field were placed anywhere other than a repeater item template, this CType would
            ' throw InvalidCastException.
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' DataItem is typed Object, so the column lookup is late-bound and fails at run time
            ' if the row has no such column. A null or DBNull value becomes an empty string.
            ' Values are formatted with the request thread's culture, so under a culture that uses
            ' a comma decimal separator, a decimal 12.5 is written as "12,5".
            target.Value = System.Convert.ToString(container.DataItem("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Creates the hidden field for the original MRP. The DebuggerNonUserCode attribute makes
        ''' the debugger step over this builder. Every build function below follows the same create,
        ''' configure, return pattern.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            ' Setting TemplateControl ties the new control to this page, so path resolution and
            ' template-relative behaviour use the page's location.
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Each repeater row gets its own instance with this same ID. The row's naming
            ' container prefixes it, so the rendered client IDs stay unique per row while the
            ' server-side ID is the same in every row.
            control.ID = "hiditemorigmrp"
            ' Attaching the handler here only registers it. The value is filled in later, when
            ' DataBind on the repeater or row reaches this control, and a field that is never
            ' bound keeps an empty Value.
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control81
            Return control
        End Function

        ''' <summary>
        ''' Copies ITN_ORIGINALMRP into hiditemorigmrp. If the column is renamed in the bound data,
        ''' this string must change with it, or binding will throw.
        ''' </summary>
        Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' A numeric MRP is turned into text with the current culture. Any code that parses
            ' this hidden value back must use the same culture, or a value such as "12,5" will not
            ' round-trip.
            target.Value = System.Convert.ToString(container.DataItem("ITN_ORIGINALMRP"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' The barcode field, hiditembarcode, is bound from PDN_BARCODE in the handler below.
            control.ID = "hiditembarcode"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control82
            Return control
        End Function

        Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' The barcode is copied through Convert.ToString exactly as the data item's column
            ' value formats, with no padding or trimming.
            target.Value = System.Convert.ToString(container.DataItem("PDN_BARCODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' HTML element ids are case-sensitive, so client script must use this mixed-case ID
            ' exactly as written.
            control.ID = "hiditemPQoh"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control83
            Return control
        End Function

        Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' The on-hand quantity from ITN_QOH is stored as culture-formatted text. For example,
            ' a value of 100.50 becomes "100.50" or "100,50", depending on the thread culture.
            target.Value = System.Convert.ToString(container.DataItem("ITN_QOH"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the MCC_STOCKABLE flag for the row. It is whatever string form the column
            ' value produces, not a normalised true/false.
            control.ID = "hiditemstockable"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control84
            Return control
        End Function

        Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("MCC_STOCKABLE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the MCC_BATCHRQD flag for the row, again as the raw string form of the column
            ' value.
            control.ID = "hiditembatchrqd"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control85
            Return control
        End Function

        Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("MCC_BATCHRQD"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Row-level SAVED value, copied per row so that each row carries its own copy in the
            ' posted form.
            control.ID = "hidSaved"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control86
            Return control
        End Function

        Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("SAVED"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Row-level REMOVED value, copied the same way as SAVED. Each row carries its own copy
            ' in the posted form.
            control.ID = "hidRemoved"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control87
            Return control
        End Function

        Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("REMOVED"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Carries the row's TXN_SALPER value, which is bound in the handler below.
            control.ID = "hidTxnsalper"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control88
            Return control
        End Function

        Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("TXN_SALPER"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Row serial number field. Unlike the other hidden fields, its value is not read from
            ' the data item.
            control.ID = "hidItemSlno"
            AddHandler control.DataBinding, AddressOf Me.__DataBinding__control89
            Return control
        End Function

        ''' <summary>
        ''' Writes the row's position rather than a data column. ItemIndex is zero-based among the
        ''' repeater's data rows, so adding 1 gives 1 for the first row and 3 for the third.
        ''' </summary>
        Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As System.Web.UI.WebControls.RepeaterItem
            Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' The number depends only on the row's position in the current binding. After rows are
            ' removed and the repeater is rebound, the remaining rows are renumbered from 1.
            target.Value = System.Convert.ToString(container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Fills one repeater row container. Each child control is built by its own function and
        ''' handed to AddParsedSubObject, which adds it to the container in the order given. The
        ''' order here is the order the elements appear in the rendered HTML.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control55(ByVal __ctrl As System.Web.UI.Control)
            Dim literal56 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control56()
            ' The container is used through IParserAccessor so that children are added the same
            ' way the page parser adds markup children. Data-bound literal controls are accepted
            ' alongside ordinary controls.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal56)
            Dim hidden57 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control57()
            parser.AddParsedSubObject(hidden57)
            ' Literal line break and indentation between elements. It only affects the layout of
            ' the rendered source and carries no data.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden58 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control58()
            parser.AddParsedSubObject(hidden58)
            Dim literal59 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control59()
            parser.AddParsedSubObject(literal59)
            Dim hidden60 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control60()
            parser.AddParsedSubObject(hidden60)
            Dim literal61 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control61()
            parser.AddParsedSubObject(literal61)
            Dim hidden62 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control62()
            parser.AddParsedSubObject(hidden62)
            Dim literal63 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control63()
            parser.AddParsedSubObject(literal63)
            Dim hidden64 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control64()
            parser.AddParsedSubObject(hidden64)
            Dim literal65 As System.Web.UI.DataBoundLiteralControl = __BuildControl__control65()
            parser.AddParsedSubObject(literal65)
            ' Two image buttons follow the display literals in each row. Because they sit inside a
            ' repeater item, a click raises the button's command through the repeater for that
            ' row.
            Dim imageButton66 As System.Web.UI.WebControls.ImageButton = __BuildControl__control66()
            parser.AddParsedSubObject(imageButton66)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim imageButton67 As System.Web.UI.WebControls.ImageButton = __BuildControl__control67()
            parser.AddParsedSubObject(imageButton67)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden68 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control68()
            parser.AddParsedSubObject(hidden68)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden69 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control69()
            parser.AddParsedSubObject(hidden69)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden70 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control70()
            parser.AddParsedSubObject(hidden70)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden71 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control71()
            parser.AddParsedSubObject(hidden71)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden72 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control72()
            parser.AddParsedSubObject(hidden72)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden73 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control73()
            parser.AddParsedSubObject(hidden73)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden74 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control74()
            parser.AddParsedSubObject(hidden74)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden75 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control75()
            parser.AddParsedSubObject(hidden75)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden76 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control76()
            parser.AddParsedSubObject(hidden76)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden77 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control77()
            parser.AddParsedSubObject(hidden77)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden78 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control78()
            parser.AddParsedSubObject(hidden78)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden79 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control79()
            parser.AddParsedSubObject(hidden79)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            ' From here down, the hidden fields built above are appended, each followed by a
            ' whitespace literal.
            Dim hidden80 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control80()
            parser.AddParsedSubObject(hidden80)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden81 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control81()
            parser.AddParsedSubObject(hidden81)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden82 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control82()
            parser.AddParsedSubObject(hidden82)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden83 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control83()
            parser.AddParsedSubObject(hidden83)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden84 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control84()
            parser.AddParsedSubObject(hidden84)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden85 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control85()
            parser.AddParsedSubObject(hidden85)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden86 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control86()
            parser.AddParsedSubObject(hidden86)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden87 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control87()
            parser.AddParsedSubObject(hidden87)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim hidden88 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control88()
            parser.AddParsedSubObject(hidden88)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            ' The serial-number field is added last, after every data-bound hidden field.
            Dim hidden89 As System.Web.UI.HtmlControls.HtmlInputHidden = __BuildControl__control89()
            parser.AddParsedSubObject(hidden89)
            ' Closes the cell and the table row that the row markup opened. Moving or dropping
            ' this literal would leave the row's td and tr unclosed in the rendered HTML.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Footer item description box, styled as mandatory. Its browser autocomplete is turned
        ''' off, and it selects its whole text on focus so typing replaces the old entry.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control91() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            control.ID = "txtFooterItemDesc"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        ''' <summary>
        ''' Hidden footer item code paired with the description box. It has no DataBinding handler,
        ''' so these builders give it no value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control92() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            control.ID = "hidFooterItemCode"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        ''' <summary>
        ''' Footer batch name box, mandatory and with browser autocomplete turned off. It has an
        ''' explicit tabindex of 0, so it follows normal document order when tabbing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control93() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            control.ID = "txtFooterBatchName"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "0")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        ''' <summary>
        ''' Hidden footer batch code. It gets no initial value and no client handlers here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control94() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            control.ID = "hidFooterBatchCode"
            Return control
        End Function

        ''' <summary>
        ''' Footer quantity entry box, the only footer box with key and blur scripts attached.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control95() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            ' MaxLength renders as the input's maxlength attribute, which stops the browser
            ' accepting more than 10 characters.
            control.MaxLength = 10
            control.ID = "txtFooterQty"
            ' The keypress handler returns the result of validateFloatKeyPress. A false result
            ' cancels the keystroke. The allowed decimal places are read at that moment from the
            ' element with id hdnQtyDecimal.
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return validateFloatKeyPress(this,event,$('#hdnQtyDecimal').val())")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 86%; text-align: right;")
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' The amount is recalculated after every key release, so the total follows the box as
            ' the user types.
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalculateAmount(this);")
            ' On leaving the box, SetDecimal runs first, then CalculateAmount. The amount is
            ' therefore computed from the value after SetDecimal has formatted it.
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "SetDecimal(this);CalculateAmount(this);")
            ' CheckDecimalPlaces runs before the text is selected on each focus.
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "CheckDecimalPlaces();this.select();")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control96() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            ' Footer expiry date display. It is disabled, so the user cannot edit it.
            control.ID = "txtFooterExpDate"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%;")
            ' Disabled renders the disabled attribute. Browsers do not post disabled inputs, so
            ' this box's value does not come back to the server on postback, while the enabled
            ' hidden expiry field below does.
            control.Disabled = True
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control97() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            ' Hidden expiry date for the footer row. Unlike the disabled text box above, it is
            ' included in the posted form.
            control.ID = "hidFooterExpDate"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control98() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            ' Footer batch quantity display, right-aligned for numbers. Being disabled, it is not
            ' part of the posted form.
            control.ID = "txtFooterBatchQty"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            control.Disabled = True
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control99() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            ' Footer MRP rate display. It is disabled and not posted, for the same reason as the
            ' other disabled footer boxes.
            control.ID = "txtFooterMrpRate"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right;")
            control.Disabled = True
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control100() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            ' Footer purchase rate display. It is disabled and not posted.
            control.ID = "txtFooterPurRate"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            control.Disabled = True
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control101() As System.Web.UI.HtmlControls.HtmlInputText
            Dim control As New System.Web.UI.HtmlControls.HtmlInputText()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            ' Footer original MRP display. It is disabled and not posted.
            control.ID = "txtFooterOrigMrp"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 88%; text-align: right;")
            control.Disabled = True
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return control
        End Function

        ''' <summary>
        ''' Footer add button. Its CommandName of "AddRow" is passed with the command event that the
        ''' repeater raises when it is clicked.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control102() As System.Web.UI.WebControls.ImageButton
            Dim control As New System.Web.UI.WebControls.ImageButton()
            control.TemplateControl = Me
            ' Applies the page's style sheet theme skin to the button before its own properties
            ' are set. The explicit settings that follow override the skin.
            control.ApplyStyleSheetSkin(Me)
            ' The relative image path is resolved against the location of the template control set
            ' just above, not against the current request URL.
            control.ImageUrl = "../Img/OK.png"
            ' The style is written as a raw attribute through IAttributeAccessor, alongside the
            ' CssClass set below, so both end up on the rendered element.
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            control.CommandName = "AddRow"
            control.CssClass = "NewButton"
            control.ID = "imgAdd"
            control.ToolTip = "Add Item"
            Return control
        End Function

        ''' <summary>
        ''' Footer clear button. It raises a repeater command named "ClearTxt" when clicked.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control103() As System.Web.UI.WebControls.ImageButton
            Dim control As New System.Web.UI.WebControls.ImageButton()
            control.TemplateControl = Me
            control.ApplyStyleSheetSkin(Me)
            control.ImageUrl = "../Img/Clear.png"
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            control.CommandName = "ClearTxt"
            control.CssClass = "NewButton"
            control.ID = "imgbtnclear"
            control.ToolTip = "Clear"
            Return control
        End Function

        ''' <summary>
        ''' Hidden footer field with the ID hidfootersucode. Nothing in these builders assigns it a
        ''' value or a client handler.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control104() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim control As New System.Web.UI.HtmlControls.HtmlInputHidden()
            control.TemplateControl = Me
            CType(control, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            control.ID = "hidfootersucode"
            Return control
        End Function

    End Class

End Namespace
