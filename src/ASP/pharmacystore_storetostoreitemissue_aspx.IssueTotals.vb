Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_storetostoreitemissue_aspx
    Inherits Global.PharmacyStore_StoreToStoreItemIssue

    ''' <summary>
    ''' Builds a borderless wrapper div that holds the text box returned by
    ''' __BuildControltxtManIndentNo, with a whitespace literal on each side. Children render in the
    ''' order they are added, so reordering the AddParsedSubObject calls moves the box relative to
    ''' the line breaks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv2() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        ' The page field is assigned before the control is configured, so page code can reach this
        ' div through Div2 once the tree is built. Every builder in this class that creates a
        ' named field follows the same pattern.
        Div2 = ctrl
        ctrl.ID = "Div2"
        ' Attributes set through IAttributeAccessor are stored in the attribute collection and
        ' rendered verbatim. The class names therefore have to match the stylesheet exactly, with
        ' no checking on the server.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
        Dim child As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        child = __BuildControltxtManIndentNo()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the mandatory receiver text box that Div3 wraps. The same instance is stored in
    ''' txtReceivedBy, so page code reads the posted text through that field's Value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtReceivedBy() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtReceivedBy = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' MaxLength renders as the maxlength attribute, so the browser stops typing at 30
        ' characters. This limit applies only in the browser: the server accepts whatever value is
        ' posted.
        ctrl.MaxLength = 30
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory FocusNxt")
        ctrl.ID = "txtReceivedBy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 99%;")
        ' Selecting the whole value on focus means the next keystroke replaces the existing text
        ' instead of appending to it.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds a wrapper with the same shape as Div2. The child here is the receiver box, added
    ''' between the same two whitespace literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv3() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div3 = ctrl
        ctrl.ID = "Div3"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
        Dim child As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        child = __BuildControltxtReceivedBy()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds a div, not a label element, whose only child is the fixed caption text padded with
    ''' whitespace. Changing the caption means editing this literal, or replacing the children from
    ''' page code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblReqDate() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        lblReqDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
        ctrl.ID = "lblReqDate"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Request Date" & vbCrLf & "                                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Built with nothing but whitespace inside, so any date shown here has to be added after the
    ''' tree is built. The inline 100px width applies whatever width the class sets.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Request_Date() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div_Request_Date = ctrl
        ctrl.ID = "Div_Request_Date"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; border: none;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds a label element with the placeholder "00". Because Visible is False on the server, no
    ''' markup at all is rendered for it, rather than a hidden element, so client script cannot find
    ''' it until server code sets Visible to True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivIssueNo() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        divIssueNo = ctrl
        ctrl.ID = "divIssueNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr GreenBoxValue")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-radius: 5px;")
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        ' The placeholder is a child literal. Setting InnerText or InnerHtml later replaces the
        ' children, so the "00" disappears once a real value is written.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        00"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps divIssueNo, and is itself placed inside tdIssueNo, giving the nesting cell &gt; div
    ''' &gt; label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv4() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div4 = ctrl
        ctrl.ID = "Div4"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
        Dim child As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        child = __BuildControldivIssueNo()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the cell holding Div4, which holds divIssueNo. This cell and the label both start
    ''' with Visible False, and a control renders only when it and all its ancestors are visible.
    ''' Showing the issue number therefore needs both flags set to True; setting only the label's
    ''' flag still renders nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltdIssueNo() As HtmlTableCell
        Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
        tdIssueNo = ctrl
        ctrl.VAlign = "middle"
        ' Renders an empty style attribute on the cell, leaving layout to the VAlign setting and
        ' the stylesheet.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
        ctrl.ID = "tdIssueNo"
        ctrl.Visible = False
        Dim child As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        ' The leading markup for the cell comes from the page's resource block rather than an
        ' inline string. The offset and length arguments must stay in step with that block,
        ' because a mismatch yields different text.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59637, 273, True))
        child = __BuildControlDiv4()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the total-issue label, starting at "00" with the red box class. Unlike divIssueNo it
    ''' has no Visible False, so it renders on first load with the placeholder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllbltotissue() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lbltotissue = ctrl
        ctrl.ID = "lbltotissue"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr RedBoxValue")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-radius: 5px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        00"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv20() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div20 = ctrl
        ctrl.ID = "Div20"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
        Dim child As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        child = __BuildControllbltotissue()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Same shape as lbltotissue, but the placeholder has two decimal places. Page code that writes
    ''' into it replaces the literal child.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblamount() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        lblamount = ctrl
        ctrl.ID = "lblamount"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "lblRefundSumaryHdr RedBoxValue")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border-radius: 5px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        0.00"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv30() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div30 = ctrl
        ctrl.ID = "Div30"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
        Dim child As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        child = __BuildControllblamount()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden inputs post their value back with the form, so page code reads them through Value on
    ''' postback. Each starts empty here until page code or client script sets a value. The type
    ''' attribute is written explicitly, so it renders as hidden.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidSicSlno() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidSicSlno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSicSlno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same hidden-input pattern as hidSicSlno, stored in hdnMode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnMode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnMode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnMode"
        Return ctrl
    End Function

    ''' <summary>
    ''' Same hidden-input pattern again, stored in hidsrslno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidsrslno() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidsrslno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidsrslno"
        Return ctrl
    End Function

    ''' <summary>
    ''' Unlike the builders above, this one returns nothing and sets no field. It fills the
    ''' container it is given with a single literal read from the page's resource block, so the
    ''' caller decides where that markup lands.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(59910, 2724, True))
    End Sub

    ''' <summary>
    ''' Builds the opening of each repeater row. DataBoundLiteralControl(2, 1) holds two static
    ''' strings and one bound slot, rendered as static 0, bound 0, static 1. ITC_DESC therefore
    ''' lands inside the description cell just after its opening td, and the cell is left open.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ' Makes this page the control's template owner, so a control created inside a repeater
        ' item still resolves against the page.
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        <tr bgcolor=""#f4f4f4"" class=""repeater-row"">" & vbCrLf & "                                            <td class=""ClsDescr"" style=""width: 17%;"">" & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                                ")
        ' The bound slot is filled only when DataBinding fires, that is, during the repeater's
        ' DataBind. Without a bind, the slot renders empty between the two static strings.
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control14
        Return ctrl
    End Function

    ''' <summary>
    ''' BindingContainer is the RepeaterItem for the current row, and its DataItem is set only while
    ''' binding. DataItem("ITC_DESC") is a late-bound default-indexer lookup: it works for row views
    ''' and dictionaries, and throws if the column is missing.
    ''' </summary>
    Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        ' Convert.ToString turns DBNull into an empty string, so a null description renders as an
        ' empty cell instead of failing.
        literal.SetDataBoundString(0, System.Convert.ToString(container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Each RepeaterItem is a naming container, so every row gets its own hidprevqty with the same
    ''' server ID but a distinct client name. No page field is assigned, so page code has to locate
    ''' it with FindControl on each item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidprevqty"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control15
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies SRN_SUPQTY into the hidden value, which is posted back with the form. Text rendered
    ''' inside table cells is not posted back.
    ''' </summary>
    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("SRN_SUPQTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidbalqty"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control16
        Return ctrl
    End Function

    ''' <summary>
    ''' Values are formatted with CurrentCulture. For example, 2.5 renders as "2,5" under a culture
    ''' with a comma decimal separator, so anything that parses the posted value must use the same
    ''' culture.
    ''' </summary>
    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("BALQTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidqtypack"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control17
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies ITN_STRIP for the row; empty when the column holds DBNull.
    ''' </summary>
    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidqtybox"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
        Return ctrl
    End Function

    ''' <summary>
    ''' Copies ITN_PACK for the row, posted back under hidqtybox.
    ''' </summary>
    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("ITN_PACK"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidQoh"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
        Return ctrl
    End Function

    ''' <summary>
    ''' ITN_QOH appears twice in each row: here as a posted hidden value, and in __control21 as
    ''' visible cell text. Both read the same column at bind time, so they start equal.
    ''' </summary>
    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("ITN_QOH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPQoh"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
        Return ctrl
    End Function

    ''' <summary>
    ''' PQOH is likewise duplicated: this hidden copy posts back, while the copy in __control21 is
    ''' display text only.
    ''' </summary>
    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("PQOH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' DataBoundLiteralControl(4, 3) renders static 0, bound 0, static 1, bound 1, static 2, bound
    ''' 2, static 3. Static 0 opens with &lt;/td&gt;, closing the cell left open before it. ITN_QOH,
    ''' PQOH and SRN_QTY then each go into their own right-aligned cell, 3%, 3% and 5% wide. Static
    ''' 3 is only whitespace, so the last cell stays open for what follows.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 3%;text-align:right"">" & vbCrLf & "                                           " & vbCrLf & "                                                 ")
        ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 3%;text-align:right"">" & vbCrLf & "                                        " & vbCrLf & "                                                  ")
        ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;text-align:right"">" & vbCrLf & "                                               " & vbCrLf & "                                                 ")
        ctrl.SetStaticString(3, vbCrLf & "                                                ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control21
        Return ctrl
    End Function

    ''' <summary>
    ''' The slot indexes 0 to 2 match the bound count of 3 passed to the constructor. An index of 3
    ''' would fall outside the control's slot array.
    ''' </summary>
    Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, System.Convert.ToString(container.DataItem("ITN_QOH"), System.Globalization.CultureInfo.CurrentCulture))
        literal.SetDataBoundString(1, System.Convert.ToString(container.DataItem("PQOH"), System.Globalization.CultureInfo.CurrentCulture))
        ' The third visible cell shows SRN_QTY, the same column that hidReqQty carries as a posted
        ' value.
        literal.SetDataBoundString(2, System.Convert.ToString(container.DataItem("SRN_QTY"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidReqQty"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("SRN_QTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the editable issue-quantity box for each row. The onkeypress handler returns
    ''' numOnly's result, and a keypress handler that returns false makes the browser drop the key,
    ''' so which keys are accepted depends on that function. ValidateQty and SetQuantity receive
    ''' this element as their argument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtIssueQty"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%;text-align:right")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeyup", "ValidateQty(this,event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "SetQuantity(this);")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
        Return ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim input As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(input.BindingContainer, RepeaterItem)
        ' Prefilled with ISS_QTY at bind time. After a postback the box holds whatever the user
        ' typed, which page code reads from Value on the row's control.
        input.Value = System.Convert.ToString(container.DataItem("ISS_QTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Bound to the same ISS_QTY column as txtIssueQty, so both start equal. The user cannot type
    ''' into this input, so after a postback the row carries both the bound value and the edited
    ''' one, unless client script also changes this hidden value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidIssueQty"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
        Return ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = System.Convert.ToString(container.DataItem("ISS_QTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
