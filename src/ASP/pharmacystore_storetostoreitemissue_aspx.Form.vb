' Builds the control tree of the store-to-store item issue page. FrameworkInitialize points the
' page at its string resource, then __BuildControlTree writes the document shell, the head and
' form1. Inside form1, UpdatePanel1's content template builds three things: divContent (hidden
' state fields, header cells, the scrolling item region with its repeaters and quantity cells, and
' the fixed footer of buttons), the cancellation-reason box, and two hidden fields. Each builder
' creates its control, stores it in the matching page field, sets its attributes, then appends
' children in render order through IParserAccessor.AddParsedSubObject, with literal markup in
' between. Longer markup chunks are read from the shared string resource, so
' SetStringResourcePointer must run before any builder does.
Namespace ASP
Partial Public Class pharmacystore_storetostoreitemissue_aspx
    Inherits PharmacyStore_StoreToStoreItemIssue

    ''' <summary>
    ''' Shared by every instance of the page. FrameworkInitialize hands it to
    ''' SetStringResourcePointer, and every CreateResourceBasedLiteralControl call below then reads
    ''' its markup from it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Shared list handed to AddWrappedFileDependencies each time a page instance initializes,
    ''' after its control tree is complete.
    ''' </summary>
    Private Shared __fileDependencies As Object

#Region "Web Form Designer Generated Code"

    ''' <summary>
    ''' The header, item and footer templates are bound to delegates, so each builder runs only when
    ''' the repeater instantiates that template during data binding. No AlternatingItemTemplate is
    ''' set, so alternate rows fall back to ItemTemplate. Binding three rows calls
    ''' __BuildControl__control135 three times and the header and footer builders once each, and an
    ''' empty source still yields the header and footer. The DebuggerNonUserCode attribute on every
    ''' builder here makes the debugger step over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRptBatchData() as System.Web.UI.WebControls.Repeater

        Dim ctrl As System.Web.UI.WebControls.Repeater

        ctrl = New System.Web.UI.WebControls.Repeater

        ' The page field is assigned before any property is set, and every builder in this class
        ' follows that order. Page code reading Me.RptBatchData therefore reaches the instance
        ' that is actually placed in the tree.
        Me.RptBatchData = ctrl

        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control134))

        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control135))

        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control162))


        ctrl.ID = "RptBatchData"


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidSelItCode() as System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hidSelItCode = ctrl

        ' The explicit type attribute repeats what HtmlInputHidden already renders. No value is
        ' set here, so on postback the field holds whatever value the browser submits for it.
        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ctrl.ID = "hidSelItCode"


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhidCurValue() as System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hidCurValue = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ctrl.ID = "hidCurValue"


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnPrint() as System.Web.UI.WebControls.Button

        Dim ctrl As System.Web.UI.WebControls.Button

        ctrl = New System.Web.UI.WebControls.Button

        Me.btnPrint = ctrl


        ' ApplyStyleSheetSkin runs before the properties below, so any theme skin for Button is
        ' applied first. The explicit CssClass, Text, ToolTip and style then override it. Moving
        ' this call after them would let the skin win instead.
        ctrl.ApplyStyleSheetSkin(Me.Page)


        ctrl.ID = "btnPrint"

        ctrl.CssClass = "NewButton"

        ctrl.Text = " Print[Alt+P] "

        ctrl.ToolTip = "Print"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("Style", " width: 100px; height: 30px;")

        ' AccessKey renders an accesskey attribute of P, which the caption's Alt+P hint refers to.
        ' Being a WebControls.Button, this control submits the form and causes a postback when
        ' pressed.
        ctrl.AccessKey = "P"


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtNew() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btNew = ctrl

        ' HtmlInputButton has no AccessKey or ToolTip property, so accesskey N and the title go in
        ' as raw attributes. The display:none in its style keeps it out of the visible footer,
        ' while it still renders in the form under its ID.
        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("title", "New")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "N")

        ctrl.ID = "btNew"

        ctrl.Value = "New [Alt+N]"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px; display:none;")


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtSave() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btSave = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("title", "Click here to save")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "S")

        ctrl.ID = "btSave"

        ctrl.Value = "Save [Alt+S]"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")

        ' The handler passes the button element itself to the client function TriggerSave. Because
        ' the type is button rather than submit, a click does not submit the form on its own;
        ' anything that happens comes from that script call.
        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "TriggerSave(this);")

        ' Renders with the disabled attribute, so the button cannot be clicked until it is enabled
        ' again.
        ctrl.Disabled = true

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnEntryCancel() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btnEntryCancel = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        ctrl.ID = "btnEntryCancel"

        ' Carries accesskey L, which its Delete [Alt+L] caption refers to. Like btSave, it renders
        ' disabled.
        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "L")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100px; height: 30px;")

        ctrl.Value = " Delete [Alt+L]"

        ctrl.Disabled = true

        Return ctrl

    End Function


    ''' <summary>
    ''' Shows the same Delete [Alt+L] caption as btnEntryCancel but sets no accesskey, and
    ''' display:none keeps it out of the visible footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtDelete() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btDelete = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("title", "Click here to Delete")

        ctrl.ID = "btDelete"

        ctrl.Value = "Delete [Alt+L]"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", " height: 30px; width: 100px;display:none;")


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtSavenew() as System.Web.UI.WebControls.Button

        Dim ctrl As System.Web.UI.WebControls.Button

        ctrl = New System.Web.UI.WebControls.Button

        Me.btSavenew = ctrl


        ' A server-side Button skinned before its properties, as btnPrint is, and rendered with
        ' display:none. Its caption mentions Alt + S, but no AccessKey is set; accesskey S is
        ' declared on btSave.
        ctrl.ApplyStyleSheetSkin(Me.Page)


        ctrl.ID = "btSavenew"

        ctrl.Text = "Save[Alt + S]"

        ctrl.CssClass = "NewButton"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("Style", " height: 30px; width: 100px; display: none;")


        Return ctrl

    End Function


    ''' <summary>
    ''' btnSearch, btnSetBatch and btnDrawTable are built alike: type button, caption Btndummy,
    ''' display:none. None of them ever shows on screen, but each renders in the form under its own
    ''' ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnSearch() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btnSearch = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        ctrl.ID = "btnSearch"

        ctrl.Value = "Btndummy"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnSetBatch() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btnSetBatch = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        ctrl.ID = "btnSetBatch"

        ctrl.Value = "Btndummy"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlbtnDrawTable() as System.Web.UI.HtmlControls.HtmlInputButton

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputButton

        ctrl = New System.Web.UI.HtmlControls.HtmlInputButton

        Me.btnDrawTable = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")

        ctrl.ID = "btnDrawTable"

        ctrl.Value = "Btndummy"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")


        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhdnModePrint() as System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hdnModePrint = ctrl

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ctrl.ID = "hdnModePrint"

        Return ctrl

    End Function


    ''' <summary>
    ''' Pins the footer to the bottom of the viewport at full width. Border-box sizing keeps the
    ''' 10px padding inside the 100% width. On a 1280px-wide window, the content area is therefore
    ''' 1260px, instead of the box spilling 20px past the right edge.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivFooterTools() as System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")

        Me.divFooterTools = ctrl

        ctrl.ID = "divFooterTools"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "position: fixed; bottom: 0px; left: 0px; background-color: rgb(240,240,240); width: 100%; padding: 10px; text-align: right; box-sizing: border-box;")

        Dim __ctrl As System.Web.UI.Control

        ' Children are appended in render order. The first literal opens a right-floated inner
        ' div, which the last literal closes. Between them come the print, new, save,
        ' delete-cancel, delete and save-new buttons, then the three hidden buttons and
        ' hdnModePrint. Moving a call moves that element in the output.
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                <div style=""box-sizing:border-box;float:right;margin-right:10px;"">" & vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtnPrint()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))

        __ctrl = Me.__BuildControlbtNew()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtSave()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtnEntryCancel()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtDelete()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtSavenew()

        __parser.AddParsedSubObject(__ctrl)

        ' The markup between btSavenew and btnSearch is read from the string resource by offset
        ' and length, not written inline. It therefore depends on SetStringResourcePointer having
        ' already run in FrameworkInitialize.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68241, 296, true))

        __ctrl = Me.__BuildControlbtnSearch()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtnSetBatch()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlbtnDrawTable()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        __ctrl = Me.__BuildControlhdnModePrint()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivContent() as System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")

        Me.divContent = ctrl

        ' TemplateControl is set to this page because divContent is created inside UpdatePanel1's
        ' content template. Its descendants get no TemplateControl of their own and reach the page
        ' by walking up their parents to this control.
        ctrl.TemplateControl = Me

        ctrl.ID = "divContent"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%; box-sizing: border-box;")

        Dim __ctrl As System.Web.UI.Control

        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        ' Builds the working area in render order: hidden state fields first, then the header
        ' cells from lblReqNo through Div30, then more hidden fields, the scrolling region with
        ' the item repeaters, quantity cells and RptBatchData, two further hidden inputs, and
        ' finally the footer.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidTranstype()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidmodtype()

        __parser.AddParsedSubObject(__ctrl)

        ' Resource-based literals like this one carry the longer stretches of table markup between
        ' controls, so the controls that follow them land in cells laid out by that resource text.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68537, 715, true))

        __ctrl = Me.__BuildControlhidSrcslno()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidOucStock()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidBatchSet()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhdnQtyDecimal()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69252, 365, true))

        __ctrl = Me.__BuildControllblReqNo()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlDiv_Req_Number()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlhospname()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControldivHospital()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69617, 345, true))

        __ctrl = Me.__BuildControlDiv1()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(69962, 434, true))

        __ctrl = Me.__BuildControlDiv_Nursing_Station()

        __parser.AddParsedSubObject(__ctrl)

        ' The inline literal closes one table cell and opens the next, fixed at 10% of the table
        ' width. divIssueNo1, divCancel and Div_Issue_Date all render inside that new cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))

        __ctrl = Me.__BuildControldivIssueNo1()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControldivCancel()

        __parser.AddParsedSubObject(__ctrl)

        ' The Issue Date caption is plain markup with no server control or field behind it, so
        ' server code cannot change its text.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                                Issue Date" & vbCrLf & "                                            </div>" & vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlDiv_Issue_Date()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70396, 355, true))

        __ctrl = Me.__BuildControlDiv2()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70751, 436, true))

        __ctrl = Me.__BuildControlDiv3()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))

        __ctrl = Me.__BuildControllblReqDate()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlDiv_Request_Date()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71187, 768, true))

        __ctrl = Me.__BuildControltdIssueNo()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71955, 349, true))

        __ctrl = Me.__BuildControlDiv20()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72304, 396, true))

        __ctrl = Me.__BuildControlDiv30()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72700, 335, true))

        __ctrl = Me.__BuildControlhidSicSlno()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhdnMode()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidsrslno()

        __parser.AddParsedSubObject(__ctrl)

        ' divList is opened here as plain markup, not a server control, so no page field refers to
        ' it. With 62% height and overflow:auto, whatever renders inside it scrolls while the
        ' fixed footer stays in place.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <div id=""divList"" class=""Commonable LGBorder"" style="" width: 100%; margin-top: .3%; height: 62%; overflow: auto !important;box-sizing:border-box"">" & vbCrLf & "                                "))

        __ctrl = Me.__BuildControlRptItemDetails()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                "))

        __ctrl = Me.__BuildControlRptDirectIssue()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                "))

        __ctrl = Me.__BuildControlRptItemDetailss()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73035, 594, true))

        ' Each quantity cell pairs a control with a hidden input of the same suffix: lblPrevissQty
        ' with hidPrevissQty, lblBalQty with hidBalQty, and likewise for QtyinPack and QtyinBox.
        ' The literals between them close one cell and write the next caption as static text.
        __ctrl = Me.__BuildControllblPrevissQty()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlhidPrevissQty()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>Balance Qty" & vbCrLf & "                                "))

        __ctrl = Me.__BuildControllblBalQty()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlhidBalQty()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>Qty in Pack" & vbCrLf & "                                "))

        __ctrl = Me.__BuildControllblQtyinPack()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlhidQtyinPack()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>Qty in Box" & vbCrLf & "                                "))

        __ctrl = Me.__BuildControllblQtyinBox()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        __ctrl = Me.__BuildControlhidQtyinBox()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73629, 322, true))

        __ctrl = Me.__BuildControlRptBatchData()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidSelItCode()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        __ctrl = Me.__BuildControlhidCurValue()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        ' divFooterTools is the last child of divContent. Its position:fixed style still renders
        ' it at the bottom of the viewport, wherever it sits in the tree.
        __ctrl = Me.__BuildControldivFooterTools()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControllblCanctext() as System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ' A bold element whose only child is the static caption. As an HtmlGenericControl, its
        ' inner content can be replaced from server code through the lblCanctext field.
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("b")

        Me.lblCanctext = ctrl

        ctrl.ID = "lblCanctext"

        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Reason for cancellation : "))

        Return ctrl

    End Function


    ''' <summary>
    ''' Built in the same template as divContent, so it also takes this page as TemplateControl. It
    ''' starts hidden by display:none. Its 112px height with a 28px line height and overflow:hidden
    ''' shows four lines, since 112 / 28 = 4, and clips anything past them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControldivremarks() as System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")

        Me.divremarks = ctrl

        ctrl.TemplateControl = Me

        ctrl.ID = "divremarks"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("class", "divremarks")

        ' Each property is declared once (a repeated one throws in Mono's style parser); the box
        ' renders 500px wide, as the last of the repeated declarations made it.
        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 112px; line-height: 28px; display: none; border-style: ridge; background-color: White; width: 500px; overflow: hidden;")

        Dim __ctrl As System.Web.UI.Control

        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        ' The inner div opened by this literal has no closing tag in this method; the content
        ' after the caption comes from the string resource.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <div style=""color: Black; margin-left: 15px; margin-right: 10px;"">" & vbCrLf & "                                "))

        __ctrl = Me.__BuildControllblCanctext()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73951, 256, true))

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhdnremark() as System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hdnremark = ctrl

        ' hdnremark and hdnAmountType are direct children of the panel template rather than of
        ' divContent, so each must set TemplateControl itself; there is no ancestor in the
        ' template from which to inherit it.
        ctrl.TemplateControl = Me

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ctrl.ID = "hdnremark"

        ctrl.Value = ""

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhdnAmountType() as System.Web.UI.HtmlControls.HtmlInputHidden

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        Me.hdnAmountType = ctrl

        ctrl.TemplateControl = Me

        ctrl.ID = "hdnAmountType"

        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")

        ctrl.Value = ""

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.Control)

        ' This is UpdatePanel1's content template. It wraps divContent in the SummaryDiv markup,
        ' then adds divremarks, the hidden divcancel confirmation text and the two hidden fields.
        ' Every call creates fresh controls and reassigns the page fields, so those fields always
        ' point at the latest instances.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <div id=""SummaryDiv"" style=""width: 100%; box-sizing: border-box; margin-top: 38px;padding:3px;"">" & vbCrLf & "                        "))

        Dim __ctrl1 As System.Web.UI.Control

        __ctrl1 = Me.__BuildControldivContent()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    "))

        __ctrl1 = Me.__BuildControldivremarks()

        __parser.AddParsedSubObject(__ctrl1)

        ' divcancel is static hidden markup holding the delete confirmation text. Being a literal,
        ' it has no server-side field or ID that server code can use.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                    <div id=""divcancel"" style=""display: none; font-size: 14px;"">" & vbCrLf & "                            Are you sure want to delete?" & vbCrLf & "                        </div>" & vbCrLf & "                    "))

        __ctrl1 = Me.__BuildControlhdnremark()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))

        __ctrl1 = Me.__BuildControlhdnAmountType()

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))

    End Sub


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlUpdatePanel1() as System.Web.UI.UpdatePanel

        Dim ctrl As System.Web.UI.UpdatePanel

        ctrl = New System.Web.UI.UpdatePanel

        Me.UpdatePanel1 = ctrl

        ' ContentTemplate is bound to __BuildControl__control11, so the panel builds its content
        ' when it instantiates the template. On a partial postback, only what renders inside this
        ' panel is refreshed. divLoadMessage and divMessage, built outside it in form1, stay as
        ' they were in the browser.
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control11))

        ctrl.ID = "UpdatePanel1"

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlform1() as System.Web.UI.HtmlControls.HtmlForm

        Dim ctrl As System.Web.UI.HtmlControls.HtmlForm

        ctrl = New System.Web.UI.HtmlControls.HtmlForm

        Me.form1 = ctrl

        ctrl.ID = "form1"

        ' autocomplete off asks browsers not to offer saved entries for any input in the form,
        ' including the hidden fields and quantity cells.
        CType(ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")

        Dim __ctrl As System.Web.UI.Control

        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))

        ' ScriptManager1 is added ahead of UpdatePanel1 because the panel depends on a script
        ' manager appearing earlier in the page to support partial updates. Reordering these two
        ' breaks the panel.
        __ctrl = Me.__BuildControlScriptManager1()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  " & vbCrLf & "            " & vbCrLf & "       " & vbCrLf & "            "))

        __ctrl = Me.__BuildControldivLoadMessage()

        __parser.AddParsedSubObject(__ctrl)

        ' divMessage is static hidden markup outside the UpdatePanel, so a partial postback never
        ' replaces it; it can only change from client-side code.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            "))

        __ctrl = Me.__BuildControlUpdatePanel1()

        __parser.AddParsedSubObject(__ctrl)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "      " & vbCrLf & "    "))

        Return ctrl

    End Function


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_storetostoreitemissue_aspx)

        ' InitializeCulture runs before any control is created, so any culture it applies is in
        ' effect while the whole tree is built.
        InitializeCulture()

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))


        Dim __ctrlhead As System.Web.UI.HtmlControls.HtmlHead

        ' The head is built before form1 and placed outside the body, matching the document order
        ' of the surrounding literals.
        __ctrlhead = Me.__BuildControl__control2()

        __parser.AddParsedSubObject(__ctrlhead)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body >" & vbCrLf & "    "))


        Dim __ctrlform1 As System.Web.UI.HtmlControls.HtmlForm

        __ctrlform1 = Me.__BuildControlform1()

        __parser.AddParsedSubObject(__ctrlform1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))

    End Sub


    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub FrameworkInitialize()

        ' Order matters here. Base initialization runs first, then the string resource pointer is
        ' set, because the tree builders read resource-based literals and would have no source
        ' without it. File dependencies are attached once the tree exists. ValidateInput comes
        ' last: afterwards, reading Form, QueryString or Cookies checks the submitted values for
        ' markup and throws HttpRequestValidationException when validation fails.
        MyBase.FrameworkInitialize()

        Me.SetStringResourcePointer(__stringResource, 0)

        Me.__BuildControlTree(Me)

        Me.AddWrappedFileDependencies(__fileDependencies)

        Me.Request.ValidateInput()

    End Sub


#End Region

End Class
End Namespace
