Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' Page class that issues stock from the session's store counter to another store. An issue can be
''' built freely in RptDirectIssue or against a store request loaded into RptItemDetails, and a
''' saved issue is shown read-only in RptItemDetailss. State that must survive postbacks is carried
''' in hidden inputs and ViewState, not in fields. The public setting fields below are refilled by
''' Page_Load on every request, so control handlers, which run after Page_Load, can rely on them.
''' </summary>
Public Class PharmacyStore_StoreToStoreItemIssue
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As ScriptManager
    Protected WithEvents divLoadMessage As UpdateProgress
    ''' <summary>
    ''' Transaction mode that btSavenew_Click and ValidateControls branch on. PageReset sets "D",
    ''' which saves the RptDirectIssue lines. btnSearch_ServerClick and LoadRepeater set "R", which
    ''' saves the RptItemDetails lines or, once an issue serial exists, cancels that issue instead.
    ''' </summary>
    Protected WithEvents hidTranstype As HtmlInputHidden
    ''' <summary>
    ''' Set to "E" only when Page_Load opens an existing issue from the SlNo query value; nothing in
    ''' this class reads it back.
    ''' </summary>
    Protected WithEvents hidmodtype As HtmlInputHidden
    ''' <summary>
    ''' SRC_SLNO of the request found by btnSearch_ServerClick. It keys the pending-count lookup and
    ''' the batch lookup, and the request-mode save stores it as the issue's SR_NO.
    ''' </summary>
    Protected WithEvents hidSrcslno As HtmlInputHidden
    Protected WithEvents hidOucStock As HtmlInputHidden
    Protected WithEvents hidBatchSet As HtmlInputHidden
    ''' <summary>
    ''' Copy of the store's PSN_GRNQTYDECIMAL setting, written once on first load so the browser can
    ''' use it.
    ''' </summary>
    Protected WithEvents hdnQtyDecimal As HtmlInputHidden
    Protected WithEvents lblReqNo As HtmlGenericControl
    Protected WithEvents txtReqNo As HtmlInputText
    Protected WithEvents Div_Req_Number As HtmlGenericControl
    Protected WithEvents hospname As HtmlGenericControl
    Protected WithEvents ddlHospital As DropDownList
    Protected WithEvents divHospital As HtmlGenericControl
    Protected WithEvents txtOutlet As HtmlInputText
    ''' <summary>
    ''' Code of the destination store. ValidateControls refuses to save a new issue while it is
    ''' blank, and both save paths copy it into SIC_DESTSTCODE on the master record.
    ''' </summary>
    Protected WithEvents hidOutlet As HtmlInputHidden
    Protected WithEvents Div1 As HtmlGenericControl
    Protected WithEvents txtIssuedBy As HtmlInputText
    Protected WithEvents Div_Nursing_Station As HtmlGenericControl
    Protected WithEvents divIssueNo1 As HtmlGenericControl
    Protected WithEvents divCancel As HtmlGenericControl
    Protected WithEvents Div_Issue_Date As HtmlGenericControl
    Protected WithEvents txtManIndentNo As HtmlInputText
    Protected WithEvents Div2 As HtmlGenericControl
    Protected WithEvents txtReceivedBy As HtmlInputText
    Protected WithEvents Div3 As HtmlGenericControl
    Protected WithEvents lblReqDate As HtmlGenericControl
    Protected WithEvents Div_Request_Date As HtmlGenericControl
    Protected WithEvents divIssueNo As HtmlGenericControl
    Protected WithEvents Div4 As HtmlGenericControl
    Protected WithEvents tdIssueNo As HtmlTableCell
    Protected WithEvents lbltotissue As HtmlGenericControl
    Protected WithEvents Div20 As HtmlGenericControl
    Protected WithEvents lblamount As HtmlGenericControl
    Protected WithEvents Div30 As HtmlGenericControl
    ''' <summary>
    ''' Serial of the saved issue, where empty means nothing is saved yet. While it is empty,
    ''' ValidateControls checks the header and btSavenew_Click saves. Once it is filled, from the
    ''' 10-character serial returned on save or by LoadRepeater, the same button cancels instead.
    ''' </summary>
    Protected WithEvents hidSicSlno As HtmlInputHidden
    ''' <summary>
    ''' Edit flag for RptDirectIssue. EditRow sets "E" so that the next AddRow overwrites the line
    ''' named by the footer's item serial instead of appending a new one. AddRow clears the flag
    ''' once it has reused that line.
    ''' </summary>
    Protected WithEvents hdnMode As HtmlInputHidden
    ''' <summary>
    ''' SR_NO of the request that an opened issue was made from, or empty when there is none. It is
    ''' passed to CancelIssuetoStore together with the issue serial.
    ''' </summary>
    Protected WithEvents hidsrslno As HtmlInputHidden
    ''' <summary>
    ''' Request lines, one per item or one per chosen batch, each with an editable txtIssueQty box.
    ''' They are saved by the "R" branch of btSavenew_Click.
    ''' </summary>
    Protected WithEvents RptItemDetails As Repeater
    ''' <summary>
    ''' Free-form issue lines held only as hidden inputs per row. Its footer row is the entry form
    ''' that RptDirectIssue_ItemCommand reads from and writes to.
    ''' </summary>
    Protected WithEvents RptDirectIssue As Repeater
    ''' <summary>
    ''' Read-only detail lines of a saved issue, bound only by LoadRepeater.
    ''' </summary>
    Protected WithEvents RptItemDetailss As Repeater
    Protected WithEvents lblPrevissQty As HtmlGenericControl
    Protected WithEvents hidPrevissQty As HtmlInputHidden
    Protected WithEvents lblBalQty As HtmlGenericControl
    Protected WithEvents hidBalQty As HtmlInputHidden
    Protected WithEvents lblQtyinPack As HtmlGenericControl
    Protected WithEvents hidQtyinPack As HtmlInputHidden
    Protected WithEvents lblQtyinBox As HtmlGenericControl
    Protected WithEvents hidQtyinBox As HtmlInputHidden
    ''' <summary>
    ''' Batch picker for one item. btnSetBatch_ServerClick fills it, and btnDrawTable_ServerClick
    ''' reads it back through each row's chkSelBatch box.
    ''' </summary>
    Protected WithEvents RptBatchData As Repeater
    ''' <summary>
    ''' Item code whose batches are being picked. Both batch handlers filter on it.
    ''' </summary>
    Protected WithEvents hidSelItCode As HtmlInputHidden
    ''' <summary>
    ''' Quantity to spread over batches for the item in hidSelItCode. Both batch handlers convert it
    ''' to a number, so a blank or non-numeric value makes them fail into their catch blocks.
    ''' </summary>
    Protected WithEvents hidCurValue As HtmlInputHidden
    Protected WithEvents btnPrint As Button
    Protected WithEvents btNew As HtmlInputButton
    Protected WithEvents btSave As HtmlInputButton
    Protected WithEvents btnEntryCancel As HtmlInputButton
    Protected WithEvents btDelete As HtmlInputButton
    Protected WithEvents btSavenew As Button
    Protected WithEvents btnSearch As HtmlInputButton
    Protected WithEvents btnSetBatch As HtmlInputButton
    Protected WithEvents btnDrawTable As HtmlInputButton
    ''' <summary>
    ''' Set to "Print" by LoadRepeater. Because hidden values post back, Page_Load keeps btnPrint
    ''' visible on every later request until this value changes.
    ''' </summary>
    Protected WithEvents hdnModePrint As HtmlInputHidden
    Protected WithEvents divFooterTools As HtmlGenericControl
    Protected WithEvents divContent As HtmlGenericControl
    Protected WithEvents lblCanctext As HtmlGenericControl
    Protected WithEvents divremarks As HtmlGenericControl
    ''' <summary>
    ''' Cancellation reason read by btDelete_ServerClick. A blank or all-space value blocks the
    ''' cancel with a warning.
    ''' </summary>
    Protected WithEvents hdnremark As HtmlInputHidden
    ''' <summary>
    ''' Mirror of AmountOn for the browser. "P" prices lines by purchase rate. "M" prices them by
    ''' MRP rate, and so does any other value in the direct-issue totals.
    ''' </summary>
    Protected WithEvents hdnAmountType As HtmlInputHidden
    Protected WithEvents UpdatePanel1 As UpdatePanel
    Protected WithEvents form1 As HtmlForm

    ''' <summary>
    ''' Helper instance shared by every handler of the request for CheckSession, ConvertToDate,
    ''' GetDateString, AddToLogFile and RunScript calls.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Decimal places for rates and line amounts, read from HON_INVENTORYDECIMAL of the first
    ''' inventory-settings row.
    ''' </summary>
    Public InveDecimal As Integer
    ''' <summary>
    ''' Decimal places from HON_DECIMAL. They are used for quantity totals and also for every amount
    ''' label the page writes.
    ''' </summary>
    Public QtyDecimal As Integer
    ''' <summary>
    ''' Store-counter parameters reloaded on each request from the PSC_ columns. BatchSelection "N"
    ''' binds request batches as returned. "Y" lists one placeholder row per item and lets the user
    ''' pick batches. Any other value leaves the request grid empty after a search.
    ''' </summary>
    Public AllowExcessQty As String
    Public StoreIssueFull As String
    Public AmountOn As String
    Public BatchSelection As String
    ''' <summary>
    ''' PSC_DIRECTISS_ACKMNT value. It decides SIC_MARK on a direct issue, and whether a saved
    ''' direct issue may be cancelled from the save button.
    ''' </summary>
    Public AckRqd As String
    ''' <summary>
    ''' True only when the user's menu rights include ALLOW_DELETE_DIRECTSTOREISSUE. Page_Load
    ''' recomputes it on each request, so it stays False when the menu lookup fails, returns Nothing
    ''' or returns no rows.
    ''' </summary>
    Public AllowDelete As Boolean
    Private _PharmacyStoreBLL As New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL

    ''' <summary>
    ''' Runs on every request. It checks the session, then reloads hospital inventory settings,
    ''' store parameters and menu rights, so those fields are current for whichever handler follows.
    ''' On a postback it only restores the info labels. On first load it sets up one of three
    ''' starting states: a direct issue, a request issue from Req_No, or a read-only saved issue
    ''' from SlNo. Any exception is logged and swallowed, so the steps after the failing one are
    ''' skipped silently.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _genFun.CheckSession()
            If Me.hdnModePrint.Value = "Print" Then
                btnPrint.Visible = True
            Else
                btnPrint.Visible = False
            End If


            Dim dt_iss As DataTable
            dt_iss = _PharmacyStoreBLL.GetInventorySettingsForHospital()
            ' Only the first settings row is read. An empty table throws here, and the catch below
            ' skips the rest of the load, leaving both decimal fields at 0.
            InveDecimal = CInt(dt_iss.Rows(0).Item("HON_INVENTORYDECIMAL"))
            QtyDecimal = CInt(dt_iss.Rows(0).Item("HON_DECIMAL"))
            ' Each parameter re-queries GetStoreParams for the session's store counter and reads
            ' row 0 of that result. A counter with no parameter row therefore stops the load at
            ' this line, before the menu rights are read.
            Me.AllowExcessQty = _PharmacyStoreBLL.GetStoreParams(Session("StoreCounter")).Rows(0)("PSC_EXCESSQTY")
            Me.StoreIssueFull = _PharmacyStoreBLL.GetStoreParams(Session("StoreCounter")).Rows(0)("PSC_STREQFULL")
            Me.AmountOn = _PharmacyStoreBLL.GetStoreParams(Session("StoreCounter")).Rows(0).Item("PSC_SIAMT")
            Me.BatchSelection = _PharmacyStoreBLL.GetStoreParams(Session("StoreCounter")).Rows(0).Item("PSC_BATCHSELECTION")
            Me.hdnAmountType.Value = AmountOn
            'AckRgd = Y, do not mark issue, and user has to acknowledge to mark do not mark that field as Y for not acknowldegeed
            'AckRqd = N,mark issue as Y by default since ack is not reqd
            Me.AckRqd = _PharmacyStoreBLL.GetStoreParams(Session("StoreCounter")).Rows(0)("PSC_DIRECTISS_ACKMNT")

            ' Runs on postbacks too. When IssueByLoginUser is "Y", the issued-by box is reset to
            ' the session user name before any click handler reads it.
            If _PharmacyStoreBLL.LoadCommonParameters(CStr(Session("StoreCounter")), Session("HoCode")).IssueByLoginUser = "Y" Then
                txtIssuedBy.Value = Session("UserName")
            End If


            ' Changes made to these labels in the browser are not posted back. On postback their
            ' text is therefore rebuilt from the paired hidden inputs, which are posted. Each
            ' postback also sends SetDropDown() through RunScript.
            If Me.IsPostBack Then
                Me.lblPrevissQty.InnerText = hidPrevissQty.Value
                Me.lblBalQty.InnerText = hidBalQty.Value
                Me.lblQtyinPack.InnerText = hidQtyinPack.Value
                Me.lblQtyinBox.InnerText = hidQtyinBox.Value
                _genFun.RunScript(Me, "SetDropDown();", True)
            Else
                ' First request only. The hospital picker is shown, and filled by LoadHospital,
                ' only when the hospital settings mark this as a central store. The flag is also
                ' kept in ViewState because both save paths choose the destination hospital by it.
                Dim hospitalSettings As HospitalSettingsDto = New SettingsBLL().GetHospitalSettings()
                If Not IsNothing(dt_iss) Then

                    ViewState("CentralHospital") = hospitalSettings.CentralStore
                    If hospitalSettings.CentralStore = True Then
                        hospname.Visible = True
                        divHospital.Visible = True
                        If Not Page.IsPostBack Then
                            LoadHospital()
                        End If
                    Else
                        hospname.Visible = False
                        divHospital.Visible = False
                    End If
                Else
                    hospname.Visible = False
                    divHospital.Visible = False
                End If
                ' Opened with a request number. The number is put in the box and the search
                ' handler is called directly, as if the user had clicked search. The hospital
                ' picker and outlet box are locked so the request's own values stand.
                If Not IsNothing(Request.Item("Req_No")) Then
                    'This part is load when coming from other forms
                    txtReqNo.Value = Request.Item("Req_No")
                    ddlHospital.Enabled = False
                    txtOutlet.Disabled = True
                    btnSearch_ServerClick(sender, e)
                Else
                    ' No request number, so a direct issue starts. Binding an empty table still
                    ' makes the repeater build its header and footer. The footer is the entry row
                    ' that RptDirectIssue_ItemCommand finds as the repeater's last control.
                    RptItemDetails.Visible = False
                    RptDirectIssue.Visible = True
                    Div_Issue_Date.InnerText = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
                    RptDirectIssue.DataSource = New DataTable
                    RptDirectIssue.DataBind()
                    txtReqNo.Disabled = True
                    lblReqNo.Disabled = True
                    ' A direct issue has no request, so the request date label and value are
                    ' hidden.
                    lblReqDate.Style.Add("display", "none")
                    Div_Request_Date.Style.Add("display", "none")
                End If
                ' Opened with an issue serial. LoadRepeater runs after the branch above, so its
                ' read-only view replaces whichever entry mode was just set up, including one
                ' reached through Req_No.
                If Not IsNothing(Request.Item("SlNo")) Then
                    If Request.Item("SlNo").Trim.Length > 0 Then
                        hidmodtype.Value = "E"
                        LoadRepeater(Request.Item("SlNo").Trim)
                    End If

                End If
                ' The GRN quantity decimal setting is copied to a hidden input for the browser.
                ' The row-count test keeps an empty result from reaching Rows(0).
                Dim dtStrParams As DataTable = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
                If Not IsNothing(dtStrParams) And dtStrParams.Rows.Count > 0 Then
                    hdnQtyDecimal.Value = dtStrParams.Rows(0)("PSN_GRNQTYDECIMAL")
                End If
            End If
            ' Menu rights are read on every request for the session's hospital, user code and user
            ' name, with the fixed arguments "PS", "S" and "". Only two entries matter here.
            ' ALLOW_DELETE_DIRECTSTOREISSUE sets AllowDelete and leaves the cancel button enabled.
            ' ALLOW_STOREISSUE_PRINT leaves print enabled.
            Dim dtUserMenu As DataTable = New MenuBLL().GetUserMenuData(CStr(Session("HoCode")), CStr(Session("UserCode")), Session("UserName"), "PS", "S", "")
            If Not IsNothing(dtUserMenu) Then
                If dtUserMenu.Rows.Count > 0 Then
                    Dim entryCancelCount As Integer = dtUserMenu.Select("[CMENU_UNIQUEID]='ALLOW_DELETE_DIRECTSTOREISSUE'").Count()
                    Me.AllowDelete = entryCancelCount > 0
                    If (entryCancelCount = 0) Then
                        Me.btnEntryCancel.Attributes.Add("disabled", "disabled")
                    End If
                    Dim intPrintcount As Integer = dtUserMenu.Select("[CMENU_UNIQUEID]='ALLOW_STOREISSUE_PRINT'").Count()
                    If (intPrintcount = 0) Then
                        Me.btnPrint.Attributes.Add("disabled", "disabled")
                    End If
                Else
                    ' An empty menu disables both buttons. A Nothing result skips this block,
                    ' leaving the buttons untouched and AllowDelete at its default False.
                    Me.btnEntryCancel.Attributes.Add("disabled", "disabled")
                    Me.btnPrint.Attributes.Add("disabled", "disabled")
                End If

            End If


        Catch ex As Exception
            ' An exception anywhere above is logged with the method name and the raw URL and then
            ' swallowed, so the page still renders with whatever state had been reached.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Fills ddlHospital with every hospital returned for an empty Criteria, sorted by
    ''' MultiHospitalName and valued by MH_Code, and preselects the session's HoCode. Page_Load
    ''' calls it on first load for central stores, and PageReset calls it on every reset.
    ''' </summary>
    Public Sub LoadHospital()
        Try
            'Load all hospital in combo box if central store 
            Dim dtHospital As New DataTable
            Dim dvcriteria As Criteria
            Dim shbl As New MultiHospitalBLL
            dvcriteria = New Criteria
            Dim dtall As DataTable
            dtall = shbl.RetrieveAsDt(dvcriteria)
            If dtall.Rows.Count > 0 Then
                ' The same sorted Select runs twice: once as a guard, because CopyToDataTable
                ' throws on an empty row array, and once for the copy itself.
                If dtall.Select("", "MultiHospitalName ASC").Count > 0 Then
                    dtHospital = dtall.Select("", "MultiHospitalName ASC").CopyToDataTable
                    ddlHospital.DataSource = dtHospital
                    ddlHospital.DataTextField = "MultiHospitalName"
                    ddlHospital.DataValueField = "MH_Code"
                    ' While the list has no items, the value is held and applied during DataBind.
                    ' A HoCode missing from the bound rows raises an exception there, which the
                    ' catch below logs.
                    Me.ddlHospital.SelectedValue = Session("HoCode")
                    ddlHospital.DataBind()
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Shows a saved issue read-only. It fetches the issue's lines by serial, binds them to
    ''' RptItemDetailss, copies header values from the first row into the page, and locks the
    ''' inputs. It leaves mode "R" with hidSicSlno filled, which routes a later click of the save
    ''' button to the cancel branch of btSavenew_Click.
    ''' </summary>
    Private Sub LoadRepeater(ByVal Slno As String)
        Try
            Me.hdnModePrint.Value = "Print"
            Me.hidSicSlno.Value = Slno
            Me.hidTranstype.Value = "R"
            RptItemDetails.Visible = False
            RptDirectIssue.Visible = False
            btSave.Visible = False
            btnPrint.Visible = True
            btnEntryCancel.Visible = True
            RptItemDetailss.Visible = True
            _genFun.RunScript(Me, "$('#btNew').show();", False)
            ' The same line-level table feeds both the line repeater and, through a distinct view,
            ' the header fields below.
            Dim dt As DataTable = New PharmacyStoreBLL().GetStoreIssueDetails(hidSicSlno.Value, Session("StoreCounter"))
            RptItemDetailss.DataSource = dt
            RptItemDetailss.DataBind()

            Dim dv As New DataView(dt)
            ' Distinct projection of the header columns, of which only the first row is read. An
            ' issue with no lines throws at the next statement, and the catch then leaves the
            ' visibility changes made above in place.
            Dim mastertable As DataTable = dv.ToTable(True, "SI_NO", "SIC_ISSUEDBY", "SIC_RECVDBY", "SIN_AMOUNT", "STNAME", "SID_DATE", "SIC_MANINNO", "SRD_DATE", "SIC_DESTSTCODE", "SR_NO", "ReqNo", "SIC_CANCEL", "SIC_DESTMHCODE")

            Div_Issue_Date.InnerText = New GenFunction().GetDateString(mastertable.Rows(0)("SID_DATE"), "dd/MM/yyyy")
            ' Nullable columns fall back to empty text. SID_DATE, STNAME, SIC_DESTSTCODE,
            ' SIC_DESTMHCODE, SIN_AMOUNT, SI_NO and SIC_CANCEL are read without a DBNull check.
            Div_Request_Date.InnerText = If(IsDBNull(mastertable.Rows(0)("SRD_DATE")) = False, New GenFunction().GetDateString(mastertable.Rows(0)("SRD_DATE"), "dd/MM/yyyy"), "")
            txtIssuedBy.Value = If(IsDBNull(mastertable.Rows(0)("SIC_ISSUEDBY")) = False, mastertable.Rows(0)("SIC_ISSUEDBY"), "")
            txtManIndentNo.Value = If(IsDBNull(mastertable.Rows(0)("SIC_MANINNO")) = False, mastertable.Rows(0)("SIC_MANINNO"), "")
            txtReceivedBy.Value = If(IsDBNull(mastertable.Rows(0)("SIC_RECVDBY")) = False, mastertable.Rows(0)("SIC_RECVDBY"), "")
            txtReqNo.Value = If(IsDBNull(mastertable.Rows(0)("ReqNo")) = False, mastertable.Rows(0)("ReqNo"), "")
            ' A non-null ReqNo makes the request-number label and value visible by removing their
            ' inline display style. A null ReqNo leaves them as rendered.
            If (IsDBNull(mastertable.Rows(0)("ReqNo")) = False) Then
                Div_Req_Number.Style.Remove("display")
                Me.lblReqNo.Style.Remove("display")
            End If

            txtOutlet.Value = mastertable.Rows(0)("STNAME")
            hidOutlet.Value = mastertable.Rows(0)("SIC_DESTSTCODE")
            ' The picker is set to the saved destination hospital and locked. When the list holds
            ' items, a code not among them throws into the catch.
            ddlHospital.SelectedValue = mastertable.Rows(0)("SIC_DESTMHCODE")
            ddlHospital.Enabled = False
            hidsrslno.Value = If(IsDBNull(mastertable.Rows(0)("SR_NO")) = False, mastertable.Rows(0)("SR_NO"), "")
            ' The amount and the quantity total use QtyDecimal places with digit grouping off. For
            ' example, 1234.5 with two places shows as 1234.50.
            lblamount.InnerText = FormatNumber(mastertable.Rows(0)("SIN_AMOUNT"), QtyDecimal, , , TriState.False)
            lbltotissue.InnerText = FormatNumber(dt.Compute("SUM(SIN_QTY)", ""), QtyDecimal, , , TriState.False)
            Dim qty As String
            Dim rate As String
            Dim amt As Integer = 0
            If AmountOn = "P" Then
                For Each dr As DataRow In dt.Rows
                    qty = FormatNumber(CDbl(dr("SIN_QTY")), QtyDecimal, , , TriState.False)
                    rate = FormatNumber(CDbl(dr("ITN_PRATE")), InveDecimal, , , TriState.False)
                    amt += CDbl(FormatNumber(CDbl(qty) * CDbl(rate), InveDecimal, , , TriState.False))
                Next
            Else
                For Each dr As DataRow In dt.Rows
                    qty = FormatNumber(CDbl(dr("SIN_QTY")), QtyDecimal, , , TriState.False)
                    rate = FormatNumber(CDbl(dr("ITN_MRP")), InveDecimal, , , TriState.False)
                    amt += CDbl(FormatNumber(CDbl(qty) * CDbl(rate), InveDecimal, , , TriState.False))
                Next
            End If
            divIssueNo.Visible = True
            tdIssueNo.Visible = True
            divIssueNo.InnerHtml = mastertable.Rows(0)("SI_NO")
            ' A cancelled issue, with SIC_CANCEL "Y", shows the cancel marker and disables save,
            ' print and cancel. Any other value enables them and shows the new-entry button again.
            If (mastertable.Rows(0)("SIC_CANCEL") = "Y") Then
                divCancel.Visible = True
                btSave.Disabled = True
                btnPrint.Enabled = False
                Me.btnEntryCancel.Disabled = True
            Else
                divCancel.Visible = False
                btSave.Disabled = False
                btnPrint.Enabled = True
                Me.btnEntryCancel.Disabled = False
                _genFun.RunScript(Me, "$('#btNew').show();", False)
            End If

            ' The header inputs are locked whether or not the issue is cancelled. PageReset is
            ' what unlocks them.
            Me.txtIssuedBy.Disabled = True
            Me.txtManIndentNo.Disabled = True
            Me.txtReceivedBy.Disabled = True
            Me.txtReqNo.Disabled = True
            Me.txtOutlet.Disabled = True
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads a store request by number and, if the request is still open, binds its items for
    ''' issue. The search button calls it, and so does Page_Load when a Req_No query value is
    ''' supplied. The rows it binds depend on BatchSelection: either the batch rows as returned, or
    ''' one placeholder row per item for later batch picking.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.ServerClick
        Try
            ' Request numbers are zero-padded to six characters before the lookup, so "42" becomes
            ' "000042". Input of six or more characters is unchanged.
            txtReqNo.Value = txtReqNo.Value.PadLeft(6, "0"c)
            txtReqNo.Disabled = True

            ' The item repeater is emptied first, so a rejected or unknown request leaves no stale
            ' lines behind.
            Me.RptItemDetails.DataSource = Nothing
            Me.RptItemDetails.DataBind()
            Dim strRSlno As String
            ' An optional rqslno query value narrows the lookup. Without it, strRSlno stays
            ' Nothing.
            If Not IsNothing(Request.Item("rqslno")) Then
                strRSlno = Request.Item("rqslno")
            End If

            Dim dtReq As DataTable = New PharmacyStoreBLL().GetStoreReqNumberofStoreRequest(txtReqNo.Value.Trim(), Session("StoreCounter").ToString().Trim(), strRSlno)
            If dtReq.Rows.Count > 0 Then
                hidSrcslno.Value = dtReq.Rows(0)("SRC_SLNO").ToString()
                ' getreqcount is read for the request serial. A count of 0 is reported below as
                ' already issued.
                Dim tc As Integer = New PharmacyStoreBLL().getreqcount(hidSrcslno.Value)
                ' The checks run in this order, and each stops the search with a warning: a
                ' cancelled request, a request whose SRC_REQTO is "P", then a zero pending count.
                ' The number box stays disabled in every case.
                If dtReq.Rows(0)("SRC_CANCEL") = "Y" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Request Cancelled');", False)
                    _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                    Return
                ElseIf dtReq.Rows(0)("SRC_REQTO") = "P" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Request to Pharmacy');", False)
                    _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                    Return
                ElseIf tc = 0 Then
                    _genFun.RunScript(Me, "ShowError('Warning','Request Already Issued');", False)
                    _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                    Return
                Else
                    hidTranstype.Value = "R"
                    RptItemDetails.Visible = True
                    RptDirectIssue.Visible = False
                    Me.txtOutlet.Value = dtReq.Rows(0)("PSC_DESC").ToString()
                    Me.hidOutlet.Value = dtReq.Rows(0)("SRC_REQSTCODE").ToString()
                    Me.Div_Request_Date.InnerText = New GenFunction().GetDateString(dtReq.Rows(0)("SRD_DATE"), "dd/MM/yyyy")
                    Me.Div_Issue_Date.InnerText = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")

                    ' The destination hospital comes from the request when SRC_MHCODE is set, and
                    ' from the session's HoCode otherwise.
                    If IsDBNull(dtReq.Rows(0)("SRC_MHCODE")) = False Then
                        ddlHospital.SelectedValue = dtReq.Rows(0)("SRC_MHCODE").ToString()
                    Else
                        ddlHospital.SelectedValue = Session("HoCode").ToString
                    End If

                    Dim dtStockAvail As DataTable = New PharmacyStoreBLL().Getstoreno(Session("StoreCounter"))
                    hidOucStock.Value = "Y"

                    Dim OUC_STOCK As String = ""

                    ' With BatchSelection "N", the rows from GetRequestItemsBatchesInStoreToStore
                    ' are bound as they come. OUC_STOCK is passed as an empty string, and the
                    ' requesting store's code is passed as the last argument.
                    If BatchSelection = "N" Then
                        Dim dtItemTotRQty As DataTable = New PharmacyStoreBLL().GetRequestItemsBatchesInStoreToStore(hidSrcslno.Value, Session("StoreCounter").ToString().Trim(), OUC_STOCK, Me.hidOutlet.Value)

                        ' tc is already above 0 here, so this binds whenever rows came back. With
                        ' no rows, the warning is shown and the empty table is bound anyway.
                        If (tc > 0 And dtItemTotRQty.Rows.Count > 0) Then
                            RptItemDetails.DataSource = dtItemTotRQty
                            RptItemDetails.DataBind()


                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','No Batch Found');", False)
                            _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                            Me.RptItemDetails.DataSource = dtItemTotRQty
                            Me.RptItemDetails.DataBind()
                        End If
                        'Load the total amount and total issue qty 
                        Dim tissueqty As Double = 0
                        ' Totals are summed from the bound inputs. Val reads a blank quantity as
                        ' 0, while the rate is converted with CDbl. For AmountOn "M", a line with
                        ' quantity 3 and hidMrpRate 12.5 adds 37.5. With any AmountOn other than
                        ' "M" or "P", the amount stays 0.
                        Dim tamt As Double = 0

                        For itemi As Integer = 0 To RptItemDetails.Items.Count - 1
                            With RptItemDetails
                                tissueqty = tissueqty + Val(CType(.Items(itemi).FindControl("txtIssueQty"), HtmlInputText).Value)
                                Select Case AmountOn
                                    Case "M"
                                        tamt = tamt + (Val(CType(.Items(itemi).FindControl("txtIssueQty"), HtmlInputText).Value) * CDbl(CType(.Items(itemi).FindControl("hidMrpRate"), HtmlInputHidden).Value))
                                    Case "P"
                                        tamt = tamt + (Val(CType(.Items(itemi).FindControl("txtIssueQty"), HtmlInputText).Value) * CDbl(CType(.Items(itemi).FindControl("hidPurRate"), HtmlInputHidden).Value))
                                End Select
                            End With
                        Next
                        Me.lbltotissue.InnerText = FormatNumber((tissueqty), QtyDecimal, , , TriState.False)
                        Me.lblamount.InnerText = FormatNumber((tamt), QtyDecimal, , , TriState.False)

                    ElseIf BatchSelection = "Y" Then


                        ' With BatchSelection "Y", the user picks the batches. The stocked batch
                        ' rows are kept in ViewState, and the repeater shows one placeholder row
                        ' per item until btnDrawTable_ServerClick expands it.
                        Dim dtItemTotRQty As DataTable = New PharmacyStoreBLL().GetRequestItemsBatchesInStoreToStore(hidSrcslno.Value, Session("StoreCounter").ToString().Trim(), OUC_STOCK, Me.hidOutlet.Value)
                        Dim dtCopy As DataTable = New DataTable
                        ' ITN_QTY is made Decimal on the empty clone before the rows are imported.
                        ' The imported values are then converted, and the >0 filter below compares
                        ' numbers.
                        dtCopy = dtItemTotRQty.Clone
                        dtCopy.Columns("ITN_QTY").DataType = GetType(Decimal)
                        For Each drow As DataRow In dtItemTotRQty.Rows
                            dtCopy.ImportRow(drow)
                        Next
                        ' Only batches with quantity above zero are kept as "Batchtable" for
                        ' btnSetBatch_ServerClick. CopyToDataTable would throw on an empty
                        ' selection, so an empty DataTable is stored instead.
                        Me.ViewState("Batchtable") = If(dtCopy.Select("[ITN_QTY]>0", "").Count > 0, dtCopy.Select("[ITN_QTY]>0", "").CopyToDataTable, New DataTable)
                        'Creating  copy of the table of same structure

                        Dim copyTable = New DataTable
                        ' This column list must match BatchCopyTable in btnDrawTable_ServerClick,
                        ' because both tables are bound to RptItemDetails one after the other.
                        copyTable.Columns.Add("ITD_EXPDATE")
                        copyTable.Columns.Add("ITC_BATCHNO")
                        copyTable.Columns.Add("ITN_MRP")
                        copyTable.Columns.Add("ITN_STRIP")
                        copyTable.Columns.Add("ITN_QTY")
                        copyTable.Columns.Add("SU_CODE")
                        copyTable.Columns.Add("ITC_DOCNO")
                        copyTable.Columns.Add("ITD_DOCDT")
                        copyTable.Columns.Add("ITC_DOCTYPE")
                        copyTable.Columns.Add("ITC_SLNO")
                        copyTable.Columns.Add("ITN_PRATE")
                        copyTable.Columns.Add("ITN_PACK")
                        copyTable.Columns.Add("TX_CODE")
                        copyTable.Columns.Add("ITC_PURTYPE")
                        copyTable.Columns.Add("ITC_MRPTYPE")
                        copyTable.Columns.Add("ITN_ORIGINALMRP")
                        copyTable.Columns.Add("IT_CODE")
                        copyTable.Columns.Add("SRN_QTY")
                        copyTable.Columns.Add("SRC_SLNO")
                        copyTable.Columns.Add("SR_NO")
                        copyTable.Columns.Add("SRD_DATE")
                        copyTable.Columns.Add("SRC_CANCEL")
                        copyTable.Columns.Add("SRN_SUPQTY")
                        copyTable.Columns.Add("SRN_ORDER")
                        copyTable.Columns.Add("SRN_CANQTY")
                        copyTable.Columns.Add("ISS_QTY")
                        copyTable.Columns.Add("ITC_DESC")
                        copyTable.Columns.Add("ITN_QOH")
                        copyTable.Columns.Add("RKC_DESC")
                        copyTable.Columns.Add("PQOH")
                        copyTable.Columns.Add("BALQTY")
                        copyTable.Columns.Add("PDN_BARCODE")
                        copyTable.Columns.Add("ITC_MANUBARCODE")
                        copyTable.Columns.Add("BatchAdded")


                        'Bind the Item Detail table without Maximum qty
                        Dim itemsForBind As String() = {"ITC_DESC", "ITN_QOH", "PQOH", "SRN_QTY", "ISS_QTY", "IT_CODE", "SRN_SUPQTY", "BALQTY"}
                        ' The distinct projection over item-level columns collapses an item's
                        ' batch rows into one row per item. It is also kept in ViewState as
                        ' "ItemTable".
                        Dim ItemDt As DataTable = New DataView(dtItemTotRQty).ToTable(True, itemsForBind)
                        Me.ViewState("ItemTable") = ItemDt
                        'Bind Item Details for Rptr from batchtable 
                        For Each dritem As DataRow In ItemDt.Rows
                            ' Each placeholder row carries the item's request figures, with every
                            ' batch field null and BatchAdded "N". The user must pick batches
                            ' before these rows hold anything to issue from.
                            Dim itemrw As DataRow = copyTable.NewRow
                            itemrw("ITD_EXPDATE") = DBNull.Value
                            itemrw("ITC_BATCHNO") = DBNull.Value
                            itemrw("ITN_MRP") = DBNull.Value
                            itemrw("ITN_STRIP") = DBNull.Value
                            itemrw("ITN_QTY") = DBNull.Value
                            itemrw("SU_CODE") = DBNull.Value
                            itemrw("ITC_DOCNO") = DBNull.Value
                            itemrw("ITD_DOCDT") = DBNull.Value
                            itemrw("ITC_DOCTYPE") = DBNull.Value
                            itemrw("ITC_SLNO") = DBNull.Value
                            itemrw("ITN_PRATE") = DBNull.Value
                            itemrw("ITN_PACK") = DBNull.Value
                            itemrw("TX_CODE") = DBNull.Value
                            itemrw("ITC_PURTYPE") = DBNull.Value
                            itemrw("ITC_MRPTYPE") = DBNull.Value
                            itemrw("ITN_ORIGINALMRP") = DBNull.Value
                            itemrw("IT_CODE") = dritem("IT_CODE")
                            itemrw("SRN_QTY") = dritem("SRN_QTY")
                            itemrw("SRC_SLNO") = DBNull.Value
                            itemrw("SR_NO") = DBNull.Value
                            itemrw("SRD_DATE") = DBNull.Value
                            itemrw("SRC_CANCEL") = DBNull.Value
                            itemrw("SRN_SUPQTY") = dritem("SRN_SUPQTY")
                            itemrw("SRN_ORDER") = DBNull.Value
                            itemrw("SRN_CANQTY") = DBNull.Value
                            itemrw("ISS_QTY") = dritem("ISS_QTY")
                            itemrw("ITC_DESC") = dritem("ITC_DESC")
                            itemrw("ITN_QOH") = dritem("ITN_QOH")
                            itemrw("RKC_DESC") = DBNull.Value
                            itemrw("PQOH") = dritem("PQOH")
                            itemrw("BALQTY") = dritem("BALQTY")
                            itemrw("PDN_BARCODE") = DBNull.Value
                            itemrw("ITC_MANUBARCODE") = DBNull.Value
                            itemrw("BatchAdded") = "N"
                            copyTable.Rows.Add(itemrw)
                        Next

                        RptItemDetails.DataSource = copyTable
                        RptItemDetails.DataBind()
                        Me.ViewState("ItemBatchData") = copyTable

                    End If
                    ' Save is enabled only after a request passes every check. Each early return
                    ' above leaves it as it was.
                    btSave.Disabled = False
                End If

            Else
                ' No request matched the padded number for this store counter.
                _genFun.RunScript(Me, "ShowError('Warning','Invalid Requisition Number');", False)
                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Handles the direct-issue grid's commands. The grid keeps its lines only as hidden inputs.
    ''' AddRow and DeleteRow therefore rebuild a DataTable from every item, change it, rebind it and
    ''' recompute the totals. EditRow and ClearTxt only move values into or out of the footer entry
    ''' row, and do not rebind.
    ''' </summary>
    Protected Sub RptDirectIssue_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptDirectIssue.ItemCommand
        Try

            Dim dr As DataRow
            ' All columns are untyped strings. The arithmetic below relies on Visual Basic's
            ' late-bound conversion of these strings to numbers.
            Dim dt As New DataTable
            dt.Columns.Add("IT_CODE")
            dt.Columns.Add("ITC_DESC")
            dt.Columns.Add("ITC_BATCH")
            dt.Columns.Add("ITD_EXPDT")
            dt.Columns.Add("ITN_QTY")
            dt.Columns.Add("SU_CODE")
            dt.Columns.Add("ITNBATCH_QTY")
            dt.Columns.Add("ITC_DOCTYPE")
            dt.Columns.Add("ITC_DOCNO")
            dt.Columns.Add("ITD_DOCDATE")
            dt.Columns.Add("ITC_SLNO")
            dt.Columns.Add("ITN_PRATE")
            dt.Columns.Add("ITN_PURTYPE")
            dt.Columns.Add("ITN_MRPTYPE")
            dt.Columns.Add("ITN_MRPRATE")
            dt.Columns.Add("ITN_STRIP")
            dt.Columns.Add("ITN_PACK")
            dt.Columns.Add("MCC_BATCHRQD")
            dt.Columns.Add("MCC_STOCKABLE")
            dt.Columns.Add("PDN_BARCODE")
            dt.Columns.Add("ITN_ORIGINALMRP")
            dt.Columns.Add("TX_CODE")
            dt.Columns.Add("ITN_QOH")
            dt.Columns.Add("SAVED")
            dt.Columns.Add("REMOVED")
            dt.Columns.Add("TXN_SALPER")
            dt.Columns.Add("ItemSlno")

            Select Case e.CommandName

                Case "AddRow"
                    Dim validateFooter As Control
                    ' The footer item is the repeater's last control. Lookups through its first
                    ' child resolve within that footer item, so the repeater must keep a footer
                    ' template holding these ids.
                    validateFooter = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)

                    ' Footer checks run in order and stop at the first failure: an item is chosen,
                    ' a batch is chosen unless hidfooterbatchrqd is exactly "N", the quantity is
                    ' not blank, then the quantity is above zero. A non-numeric quantity makes
                    ' CDbl throw, and the catch logs it without showing any message.
                    If CType(validateFooter.FindControl("hidFooterItemCode"), HtmlInputHidden).Value.Trim.Length = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Please select any item');", False)
                        _genFun.RunScript(Me, "SetQuantity('Y');", True)
                        CType(validateFooter.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                        Return
                    End If

                    If (CType(validateFooter.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value <> "N") Then
                        If (CType(validateFooter.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value.Trim.Length = 0 Or CType(validateFooter.FindControl("txtFooterBatchName"), HtmlInputText).Value.Trim.Length = 0) Then
                            _genFun.RunScript(Me, "ShowError('Warning','Please select batch');", False)
                            _genFun.RunScript(Me, "SetQuantity('Y');", True)
                            CType(validateFooter.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                            Return
                        End If

                    End If

                    If CType(validateFooter.FindControl("txtFooterQty"), HtmlInputText).Value.Trim.Length <= 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be Empty');", False)
                        _genFun.RunScript(Me, "SetQuantity('Y');", True)
                        CType(validateFooter.FindControl("txtFooterQty"), HtmlInputText).Focus()
                        Return
                    End If
                    If CDbl(CType(validateFooter.FindControl("txtFooterQty"), HtmlInputText).Value) <= 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be Zero');", False)
                        _genFun.RunScript(Me, "SetQuantity('Y');", True)
                        CType(validateFooter.FindControl("txtFooterQty"), HtmlInputText).Focus()
                        Return
                    End If
                    validateFooter = Nothing
                    ' Every item in the Items collection is copied back with its SAVED and REMOVED
                    ' flags and its ItemSlno, so the rebind keeps the lines that are already
                    ' present.
                    For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                        With RptDirectIssue
                            dr = dt.NewRow
                            dr("IT_CODE") = CType(.Items.Item(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                            dr("ITC_DESC") = CType(.Items.Item(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                            dr("ITC_BATCH") = CType(.Items.Item(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                            dr("ITD_EXPDT") = CType(.Items.Item(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                            dr("ITN_QTY") = CType(.Items.Item(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                            dr("SU_CODE") = CType(.Items.Item(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                            dr("ITNBATCH_QTY") = CType(.Items.Item(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                            dr("ITC_DOCTYPE") = CType(.Items.Item(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                            dr("ITC_DOCNO") = CType(.Items.Item(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                            dr("ITD_DOCDATE") = CType(.Items.Item(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                            dr("ITC_SLNO") = CType(.Items.Item(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                            dr("ITN_PRATE") = CType(.Items.Item(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                            dr("ITN_PURTYPE") = CType(.Items.Item(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                            dr("ITN_MRPTYPE") = CType(.Items.Item(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                            dr("ITN_MRPRATE") = CType(.Items.Item(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                            dr("ITN_STRIP") = CType(.Items.Item(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                            dr("ITN_PACK") = CType(.Items.Item(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                            dr("MCC_BATCHRQD") = CType(.Items.Item(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                            dr("MCC_STOCKABLE") = CType(.Items.Item(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                            dr("PDN_BARCODE") = CType(.Items.Item(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                            dr("ITN_ORIGINALMRP") = CType(.Items.Item(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                            dr("TX_CODE") = CType(.Items.Item(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                            dr("ITN_QOH") = CType(.Items.Item(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                            dr("SAVED") = CType(.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value
                            dr("REMOVED") = CType(.Items.Item(i).FindControl("hidRemoved"), HtmlInputHidden).Value

                            dr("TXN_SALPER") = CType(.Items.Item(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                            dr("ItemSlno") = CType(.Items.Item(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        End With
                        dt.Rows.Add(dr)
                    Next

                    Dim footerControl As Control
                    footerControl = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    'Check if same batch already added
                    If Not dt.Select("ItemSlno='" & CType(footerControl.FindControl("hidfootitemslno"), HtmlInputHidden).Value & "'").Count = 0 And hdnMode.Value = "E" Then
                        ' In edit mode, a line whose ItemSlno matches the footer's serial is
                        ' reused. dr then points at the row already in dt, so the assignments
                        ' below overwrite it in place, and the edit flag is cleared.
                        hdnMode.Value = ""
                        dr = dt.Select("ItemSlno='" & CType(footerControl.FindControl("hidfootitemslno"), HtmlInputHidden).Value & "'").FirstOrDefault
                    Else
                        ' Otherwise a new line is accepted only if no line shares its ITC_DOCTYPE,
                        ' ITC_DOCNO, ITC_SLNO and IT_CODE. A new line starts with SAVED and
                        ' REMOVED at 0.
                        If dt.Select("ITC_DOCTYPE='" & CType(footerControl.FindControl("hidfooterdoctype"), HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & CType(footerControl.FindControl("hidfooterdocno"), HtmlInputHidden).Value & "' AND [ITC_SLNO]='" & CType(footerControl.FindControl("hidfooteritcslno"), HtmlInputHidden).Value & "' AND [IT_CODE]='" & CType(footerControl.FindControl("hidFooterItemCode"), HtmlInputHidden).Value & "' ").Count = 0 Then
                            dr = dt.NewRow()
                            dr("SAVED") = 0
                            dr("REMOVED") = 0
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Batch already added');", False)
                            _genFun.RunScript(Me, "SetQuantity('Y');", True)
                            CType(footerControl.FindControl("txtFooterBatchName"), HtmlInputText).Focus()
                            Return
                        End If
                    End If
                    dr("IT_CODE") = CType(footerControl.FindControl("hidFooterItemCode"), HtmlInputHidden).Value
                    dr("ITC_DESC") = CType(footerControl.FindControl("txtFooterItemDesc"), HtmlInputText).Value
                    dr("ITC_BATCH") = CType(footerControl.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value
                    dr("ITD_EXPDT") = CType(footerControl.FindControl("hidFooterExpDate"), HtmlInputHidden).Value
                    dr("ITN_QTY") = CType(footerControl.FindControl("txtFooterQty"), HtmlInputText).Value
                    dr("SU_CODE") = CType(footerControl.FindControl("hidfootersucode"), HtmlInputHidden).Value
                    dr("ITNBATCH_QTY") = CType(footerControl.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value
                    dr("ITC_DOCTYPE") = CType(footerControl.FindControl("hidfooterdoctype"), HtmlInputHidden).Value
                    dr("ITC_DOCNO") = CType(footerControl.FindControl("hidfooterdocno"), HtmlInputHidden).Value
                    dr("ITD_DOCDATE") = CType(footerControl.FindControl("hidfooterdocdt"), HtmlInputHidden).Value
                    dr("ITC_SLNO") = CType(footerControl.FindControl("hidfooteritcslno"), HtmlInputHidden).Value
                    dr("ITN_PRATE") = CType(footerControl.FindControl("hidfooterprate"), HtmlInputHidden).Value
                    dr("ITN_PURTYPE") = CType(footerControl.FindControl("hidfooterpurtype"), HtmlInputHidden).Value
                    dr("ITN_MRPTYPE") = CType(footerControl.FindControl("hidfootermrptype"), HtmlInputHidden).Value
                    dr("ITN_MRPRATE") = CType(footerControl.FindControl("hidfootermrprate"), HtmlInputHidden).Value
                    dr("ITN_STRIP") = CType(footerControl.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value
                    dr("ITN_PACK") = CType(footerControl.FindControl("hidfooteritnbox"), HtmlInputHidden).Value
                    dr("MCC_BATCHRQD") = CType(footerControl.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value
                    dr("MCC_STOCKABLE") = CType(footerControl.FindControl("hidfooterstockable"), HtmlInputHidden).Value
                    dr("PDN_BARCODE") = CType(footerControl.FindControl("hidfooterbarcode"), HtmlInputHidden).Value
                    ' A blank original MRP is stored as "0", the same rule btSavenew_Click applies
                    ' when saving.
                    dr("ITN_ORIGINALMRP") = If(CType(footerControl.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = "", "0", CType(footerControl.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value)
                    dr("TX_CODE") = CType(footerControl.FindControl("hidfootertxcode"), HtmlInputHidden).Value
                    dr("ITN_QOH") = CType(footerControl.FindControl("hidfooterPQoh"), HtmlInputHidden).Value

                    dr("TXN_SALPER") = CType(footerControl.FindControl("hidfootsalper"), HtmlInputHidden).Value
                    ' The same key test decides whether to add the row. An edited row is already
                    ' in dt and now matches its own key, so it is not added twice. A new row
                    ' matched nothing above, so it is appended.
                    If dt.Select("ITC_DOCTYPE='" & CType(footerControl.FindControl("hidfooterdoctype"), HtmlInputHidden).Value & "' AND [ITC_DOCNO]='" & CType(footerControl.FindControl("hidfooterdocno"), HtmlInputHidden).Value & "' AND [ITC_SLNO]='" & CType(footerControl.FindControl("hidfooteritcslno"), HtmlInputHidden).Value & "' AND [IT_CODE]='" & CType(footerControl.FindControl("hidFooterItemCode"), HtmlInputHidden).Value & "' ").Count = 0 Then
                        dt.Rows.Add(dr)
                    End If
                    footerControl = Nothing
                    dt.AcceptChanges()
                    RptDirectIssue.DataSource = dt
                    RptDirectIssue.DataBind()

                    Dim amtf As Double = 0
                    Dim tissueQty As Double = 0
                    ' Totals skip lines flagged REMOVED. Quantity times rate is computed from the
                    ' string columns by late-bound conversion, so "2" at ITN_PRATE "10.5" adds 21
                    ' when AmountOn is "P". Any other AmountOn uses ITN_MRPRATE.
                    For Each dBatchrow As DataRow In dt.Select("[REMOVED]<>1")
                        If AmountOn = "P" Then
                            amtf = amtf + CDbl(dBatchrow.Item("ITN_QTY") * dBatchrow.Item("ITN_PRATE"))
                        Else
                            amtf = amtf + CDbl(dBatchrow.Item("ITN_QTY") * dBatchrow.Item("ITN_MRPRATE"))
                        End If
                        tissueQty += CDbl(dBatchrow.Item("ITN_QTY"))
                    Next

                    ' Here digit grouping is on, so 1234.5 with two places shows as 1,234.50. The
                    ' direct-issue save reads this label back with CDbl.
                    lblamount.InnerText = FormatNumber(amtf, QtyDecimal, , , TriState.True)
                    lbltotissue.InnerText = FormatNumber(tissueQty, QtyDecimal, , , TriState.True)
                    Dim tcontrol As Control
                    tcontrol = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    'footer focus
                    CType(tcontrol.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                    tcontrol = Nothing
                    ' The per-item info labels are zeroed after each add. Their hidden twins are
                    ' not changed here, so Page_Load restores the old values on the next postback.
                    lblQtyinBox.InnerText = "0.00"
                    lblQtyinPack.InnerText = "0.00"
                    lblPrevissQty.InnerText = "0.00"
                    lblBalQty.InnerText = "0.00"
                    ' Removing the attribute re-enables the save button that PageReset disabled.
                    btSave.Attributes.Remove("disabled")


                ' Copies the chosen line's values into the footer entry row, both the visible
                ' boxes and the hidden fields, including the line's serial. The user edits the
                ' line there, and the next AddRow writes it back over the same line because
                ' hdnMode is "E".
                Case "EditRow"

                    hdnMode.Value = "E"

                    With RptDirectIssue
                        dt.Clear()
                        For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                            If e.CommandArgument = CType(.Items.Item(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                Dim footerControl As Control
                                footerControl = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                                CType(footerControl.FindControl("hidFooterItemCode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterItemDesc"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterBatchName"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterExpDate"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidFooterExpDate"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterQty"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfootersucode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterBatchQty"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterdoctype"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterdocno"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterdocdt"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooteritcslno"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterprate"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterPurRate"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterpurtype"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfootermrptype"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfootermrprate"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterMrpRate"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooteritnbox"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterstockable"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterbarcode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("txtFooterOrigMrp"), HtmlInputText).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfootertxcode"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfooterPQoh"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfootitemslno"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                CType(footerControl.FindControl("hidfootsalper"), HtmlInputHidden).Value = CType(RptDirectIssue.Items.Item(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                                footerControl = Nothing

                                ' The client id of the line's ImageButton1 is passed to
                                ' SetQuantityEditMode, so the browser script can find the row
                                ' being edited.
                                Dim imgBtn As String = .Items.Item(i).FindControl("ImageButton1").ClientID
                                _genFun.RunScript(Me, "SetQuantityEditMode($('#" & imgBtn & "'));", True)
                            End If
                        Next
                    End With
                    _genFun.RunScript(Me, "CheckDecimalPlaces();", False)
                ' Deletion rebuilds the table from the posted lines and marks, rather than drops,
                ' any line flagged as saved. The totals are then recomputed from the lines not
                ' marked removed.
                Case "DeleteRow"

                    With RptDirectIssue
                        dt.Clear()
                        For i As Integer = 0 To RptDirectIssue.Items.Count - 1
                            ' A line stays in the table when its serial differs from the command
                            ' argument or its hidSaved is 1. An unsaved line that matches the
                            ' argument is dropped outright.
                            If e.CommandArgument <> CType(.Items.Item(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CType(.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then
                                dr = dt.NewRow
                                dr("IT_CODE") = CType(.Items.Item(i).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                dr("ITC_DESC") = CType(.Items.Item(i).FindControl("hiditemitcdesc"), HtmlInputHidden).Value
                                dr("ITC_BATCH") = CType(.Items.Item(i).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                dr("ITD_EXPDT") = CType(.Items.Item(i).FindControl("hiditemexpdt"), HtmlInputHidden).Value
                                dr("ITN_QTY") = CType(.Items.Item(i).FindControl("hiditemqty"), HtmlInputHidden).Value
                                dr("SU_CODE") = CType(.Items.Item(i).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                dr("ITNBATCH_QTY") = CType(.Items.Item(i).FindControl("hiditembatchqty"), HtmlInputHidden).Value
                                dr("ITC_DOCTYPE") = CType(.Items.Item(i).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                dr("ITC_DOCNO") = CType(.Items.Item(i).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                dr("ITD_DOCDATE") = CType(.Items.Item(i).FindControl("hiditemdocdt"), HtmlInputHidden).Value
                                dr("ITC_SLNO") = CType(.Items.Item(i).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                dr("ITN_PRATE") = CType(.Items.Item(i).FindControl("hiditemprate"), HtmlInputHidden).Value
                                dr("ITN_PURTYPE") = CType(.Items.Item(i).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                dr("ITN_MRPTYPE") = CType(.Items.Item(i).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                dr("ITN_MRPRATE") = CType(.Items.Item(i).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                dr("ITN_STRIP") = CType(.Items.Item(i).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                dr("ITN_PACK") = CType(.Items.Item(i).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                dr("MCC_BATCHRQD") = CType(.Items.Item(i).FindControl("hiditembatchrqd"), HtmlInputHidden).Value
                                dr("MCC_STOCKABLE") = CType(.Items.Item(i).FindControl("hiditemstockable"), HtmlInputHidden).Value
                                dr("PDN_BARCODE") = CType(.Items.Item(i).FindControl("hiditembarcode"), HtmlInputHidden).Value
                                dr("ITN_ORIGINALMRP") = CType(.Items.Item(i).FindControl("hiditemorigmrp"), HtmlInputHidden).Value
                                dr("TX_CODE") = CType(.Items.Item(i).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                dr("ITN_QOH") = CType(.Items.Item(i).FindControl("hiditemPQoh"), HtmlInputHidden).Value
                                dr("SAVED") = CType(.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value
                                ' Kept lines that match the argument or are flagged saved get
                                ' REMOVED 1. ItemDataBound then hides them, and the totals skip
                                ' them. Every other line keeps its posted flag.
                                If e.CommandArgument = CType(.Items.Item(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CType(.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then
                                    dr("REMOVED") = 1
                                Else
                                    dr("REMOVED") = CType(.Items.Item(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                                End If
                                dr("ItemSlno") = CType(.Items.Item(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                dr("TXN_SALPER") = CType(.Items.Item(i).FindControl("hidTxnsalper"), HtmlInputHidden).Value
                                dt.Rows.Add(dr)
                            End If
                        Next
                        dt.AcceptChanges()
                        RptDirectIssue.DataSource = dt
                        RptDirectIssue.DataBind()
                        Dim amtf1 As Double = 0
                        Dim tissueQty1 As Double = 0
                        For Each dBatchrow1 As DataRow In dt.Select("[REMOVED]<>1")
                            If AmountOn = "P" Then
                                amtf1 = amtf1 + CDbl(dBatchrow1.Item("ITN_QTY") * dBatchrow1.Item("ITN_PRATE"))
                            Else
                                amtf1 = amtf1 + CDbl(dBatchrow1.Item("ITN_QTY") * dBatchrow1.Item("ITN_MRPRATE"))
                            End If
                            tissueQty1 += CDbl(dBatchrow1.Item("ITN_QTY"))
                        Next

                        lblamount.InnerText = FormatNumber(amtf1, QtyDecimal, , , TriState.True)
                        lbltotissue.InnerText = FormatNumber(tissueQty1, QtyDecimal, , , TriState.True)
                    End With
                    _genFun.RunScript(Me, "SetQuantity('Y');", True)
                ' Empties every footer field, both visible and hidden, so the next entry starts
                ' blank. Lines already in the grid are not touched.
                Case "ClearTxt"

                    Dim ctrl As Control
                    ctrl = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    CType(ctrl.FindControl("hidFooterItemCode"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterItemDesc"), HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterBatchName"), HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("hidFooterBatchCode"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterExpDate"), HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("hidFooterExpDate"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("txtFooterQty"), HtmlInputText).Value = String.Empty
                    CType(ctrl.FindControl("hidfootersucode"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterbatchqty"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterdoctype"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterdocno"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterdocdt"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooteritcslno"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterprate"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterpurtype"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootermrptype"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootermrprate"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooteritnstrip"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooteritnbox"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterbatchrqd"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterstockable"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterbarcode"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterorigmrp"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootertxcode"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfooterPQoh"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootitemslno"), HtmlInputHidden).Value = String.Empty
                    CType(ctrl.FindControl("hidfootsalper"), HtmlInputHidden).Value = String.Empty
                    ctrl = Nothing

                    _genFun.RunScript(Me, "SetQuantity('Y');", True)

            End Select
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Hides a line whose hidRemoved converts to 1, so removed lines stay in the data but are not
    ''' shown. Only data and alternating items are checked, and the header and footer always stay
    ''' visible.
    ''' </summary>
    Protected Sub RptDirectIssue_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptDirectIssue.ItemDataBound
        If (e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem) Then
            If CDbl(CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value) = 1 Then
                e.Item.Visible = False
            End If

        End If
    End Sub


    ''' <summary>
    ''' Saves or cancels, depending on hidTranstype and hidSicSlno. "D" with no serial saves the
    ''' direct-issue lines. "D" with a serial checks whether that issue can be cancelled. "R" with
    ''' no serial saves the request lines. "R" with a serial cancels the issue when AllowDelete is
    ''' set. After a successful save, the new issue is reloaded read-only through LoadRepeater,
    ''' which also flips the button into its cancel role.
    ''' </summary>
    Protected Sub btSavenew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSavenew.Click

        Try
            Dim TotalIssqty As Integer = 0
            If hidTranstype.Value = "D" Then
                'Save Request Direct Issues 
                If ValidateControls() = True Then

                    Dim dto As New StoreIssueMasterDto
                    Dim dtoDetList As New List(Of StoreIssueDetailDTO)
                    With dto
                        .MultiHospitalCode = Session("HoCode")
                        .UserCode = Session("UserCode")
                        .SIC_RECVDBY = Me.txtReceivedBy.Value
                        .SIC_MANINNO = If(IsDBNull(txtManIndentNo.Value) = True, "", txtManIndentNo.Value)
                        .SIC_ISSUEDBY = txtIssuedBy.Value
                        _genFun.ConvertToDate(Div_Issue_Date.InnerText, .SID_DATE, "dd/MM/yyyy")
                        If AckRqd = "Y" Then
                            .SIC_MARK = "N"
                        Else
                            .SIC_MARK = "Y"
                        End If
                        .OUC_STOCK = "Y"
                        .ST_CODE = Session("StoreCounter").ToString()
                        ' CDbl accepts the grouped text AddRow writes, so under a culture with
                        ' comma grouping "1,234.50" reads as 1234.5.
                        .SIN_AMOUNT = CDbl(lblamount.InnerText)
                        .OU_CODE = ""
                        .SIC_DESTSTCODE = hidOutlet.Value.Trim
                        ' The destination hospital is the picked one only for a central store.
                        ' Otherwise it is the user's own hospital from the session.
                        If CBool(ViewState("CentralHospital")) = True Then
                            .SIC_DESTMHCODE = ddlHospital.SelectedValue
                        Else
                            .SIC_DESTMHCODE = Session("HoCode")
                        End If
                        ' Each item of the grid becomes a detail DTO, numbered by position from 1
                        ' in SIN_ORDER. Dates are handed to ConvertToDate with the dd/MM/yyyy
                        ' pattern.
                        For Iter = 0 To RptDirectIssue.Items.Count - 1
                            Dim dtoSup As New StoreIssueDetailDTO
                            With dtoSup
                                .IT_CODE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemitcode"), HtmlInputHidden).Value
                                .ITC_BATCHNO = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditembatchno"), HtmlInputHidden).Value
                                .ITC_DOCNO = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemdocno"), HtmlInputHidden).Value
                                .ITC_DOCTYPE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemdoctype"), HtmlInputHidden).Value
                                .ITC_MRPTYPE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemmrptype"), HtmlInputHidden).Value
                                .ITC_PURTYPE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditempurtype"), HtmlInputHidden).Value
                                .ITC_SLNO = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                _genFun.ConvertToDate(CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemdocdt"), HtmlInputHidden).Value, .ITD_DOCDT, "dd/MM/yyyy")
                                _genFun.ConvertToDate(CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemexpdt"), HtmlInputHidden).Value, .ITD_EXPDATE, "dd/MM/yyyy")
                                .ITN_MRP = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemmrprate"), HtmlInputHidden).Value
                                .ITN_ORIGINALMRP = If(CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemorigmrp"), HtmlInputHidden).Value = "", "0", CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemorigmrp"), HtmlInputHidden).Value)
                                .ITN_PACK = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemitnbox"), HtmlInputHidden).Value
                                .ITN_PRATE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemprate"), HtmlInputHidden).Value
                                .ITN_STRIP = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemitnstrip"), HtmlInputHidden).Value
                                .PDN_BARCODE = If(CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditembarcode"), HtmlInputHidden).Value = "", "0", CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditembarcode"), HtmlInputHidden).Value)
                                .SIC_ITCSLNO = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemitcslno"), HtmlInputHidden).Value
                                .SIN_ORDER = CStr(Iter + 1)
                                .SIN_QTY = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemqty"), HtmlInputHidden).Value
                                .SU_CODE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemsucode"), HtmlInputHidden).Value
                                .TX_CODE = CType(RptDirectIssue.Items.Item(Iter).FindControl("hiditemtxcode"), HtmlInputHidden).Value
                                .UserCode = Session("UserCode")
                                .MultiHospitalCode = Session("HoCode")
                                ' On detail rows, the destination store is filled only for a
                                ' central store and left empty otherwise, while the master always
                                ' carries hidOutlet.
                                If CBool(ViewState("CentralHospital")) = True Then
                                    .SIC_DESTMHCODE = ddlHospital.SelectedValue
                                    .SIC_DESTSTCODE = Me.hidOutlet.Value
                                Else
                                    .SIC_DESTMHCODE = Session("HoCode")
                                    .SIC_DESTSTCODE = ""
                                End If
                                TotalIssqty = TotalIssqty + (dtoSup.SIN_QTY)
                            End With
                            dtoDetList.Add(dtoSup)
                        Next
                        .SIC_DETL = dtoDetList
                    End With

                    Dim objmsg As New Object

                    Dim cancissQty As Integer = 0
                    If hidSicSlno.Value.Trim.Length = 0 Then
                        objmsg = New PharmacyStoreBLL().SaveDirectIssuetoStore(dto)
                        ' A Boolean result produces no message. A result that is neither Boolean
                        ' nor String reports an error on save.
                        If TypeOf (objmsg) Is Boolean Then
                        ElseIf TypeOf (objmsg) Is String Then
                            ' A string of exactly 10 characters is taken as the new issue serial,
                            ' and the saved issue is reloaded read-only. Any other string is a
                            ' message from the save. It is shown as a warning after encoding for a
                            ' JavaScript string literal.
                            If objmsg.ToString().Trim().Length = 10 Then
                                hidSicSlno.Value = objmsg.ToString.Trim
                                _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully');", False)
                                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                                Me.LoadRepeater(objmsg.Trim)
                            Else
                                _genFun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(objmsg.ToString()) & "');", False)
                                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                            End If
                        Else
                            _genFun.RunScript(Me, "ShowError('Error','Error on save');", False)
                            _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                        End If
                    Else
                        ' For an already saved direct issue, the button acts as a cancel trigger.
                        ' When Issuedstockcount is 0 and AckRqd is "Y", script that clicks
                        ' btnEntryCancel is sent. Otherwise the warning is shown and the handler
                        ' returns.
                        cancissQty = New PharmacyStoreBLL().Issuedstockcount(hidSicSlno.Value)
                        If cancissQty = 0 And AckRqd = "Y" Then
                            _genFun.RunScript(Me, "$('#btnEntryCancel').click();", True)
                            _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Stock Already Issued Cannot Delete');", False)
                            _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                            Return
                        End If
                    End If
                End If
            ElseIf hidTranstype.Value = "R" Then
                Dim objmsg As New Object
                If hidSicSlno.Value.Trim.Length = 0 Then
                    If ValidateControls() = True Then
                        Dim dto As New StoreIssueMasterDto
                        Dim dtoDetList As New List(Of StoreIssueDetailDTO)
                        With dto
                            .MultiHospitalCode = Session("HoCode")
                            .UserCode = Session("UserCode")
                            .SIC_RECVDBY = Me.txtReceivedBy.Value
                            .SIC_MANINNO = If(IsDBNull(txtManIndentNo.Value) = True, "", txtManIndentNo.Value)
                            .SIC_ISSUEDBY = txtIssuedBy.Value
                            ' Request mode also records the request date shown on the page and the
                            ' request serial from the search.
                            _genFun.ConvertToDate(Div_Request_Date.InnerText, .SRD_DATE, "dd/MM/yyyy")
                            _genFun.ConvertToDate(Div_Issue_Date.InnerText, .SID_DATE, "dd/MM/yyyy")
                            .SR_NO = Me.hidSrcslno.Value
                            ' SIC_MARK is always "N" in this branch, whatever AckRqd holds.
                            .SIC_MARK = "N"
                            .OUC_STOCK = "Y"
                            .ST_CODE = Session("StoreCounter").ToString()
                            ' Val reads only up to the first character it cannot parse, so
                            ' "1,234.50" would read as 1. This works because the request-mode
                            ' totals are written with grouping off.
                            .SIN_AMOUNT = Val(lblamount.InnerText)
                            .SIC_DESTSTCODE = hidOutlet.Value.Trim
                            If CBool(ViewState("CentralHospital")) = True Then
                                .SIC_DESTMHCODE = ddlHospital.SelectedValue
                            Else
                                .SIC_DESTMHCODE = Session("HoCode")
                            End If
                            For Iter As Integer = 0 To RptItemDetails.Items.Count - 1 Step 1
                                ' Every line needs a quantity above zero. The first failing line
                                ' aborts the whole save with focus on it, and no DTO list is sent.
                                ' A non-numeric entry makes CDbl throw into the catch.
                                If CDbl(CType(Me.RptItemDetails.Items.Item(Iter).FindControl("txtIssueQty"), HtmlInputText).Value) <= 0 Then
                                    _genFun.RunScript(Me, "ShowError('Warning','Quantity must be greater than 0');SetQuantity('Y');", True)
                                    CType(Me.RptItemDetails.Items.Item(Iter).FindControl("txtIssueQty"), HtmlInputText).Focus()
                                    Return
                                Else
                                    Dim dtoSup As New StoreIssueDetailDTO()
                                    With dtoSup
                                        .IT_CODE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItCode"), HtmlInputHidden).Value
                                        .ITC_BATCHNO = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBatchNo"), HtmlInputHidden).Value
                                        .ITC_DOCNO = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocNo"), HtmlInputHidden).Value
                                        .ITC_DOCTYPE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocType"), HtmlInputHidden).Value
                                        .ITC_MRPTYPE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidMrpType"), HtmlInputHidden).Value
                                        .ITC_PURTYPE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPurType"), HtmlInputHidden).Value
                                        .ITC_SLNO = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItcSlno"), HtmlInputHidden).Value
                                        _genFun.ConvertToDate(CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocDate"), HtmlInputHidden).Value, .ITD_DOCDT, "dd/MM/yyyy")
                                        _genFun.ConvertToDate(CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidExpDate"), HtmlInputHidden).Value, .ITD_EXPDATE, "dd/MM/yyyy")
                                        .ITN_MRP = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidMrpRate"), HtmlInputHidden).Value
                                        .ITN_ORIGINALMRP = If(CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidOriginalMrp"), HtmlInputHidden).Value = "", "0", CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidOriginalMrp"), HtmlInputHidden).Value)
                                        .ITN_PACK = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBoxQty"), HtmlInputHidden).Value
                                        .ITN_PRATE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPurRate"), HtmlInputHidden).Value
                                        .ITN_STRIP = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidStripQty"), HtmlInputHidden).Value
                                        .PDN_BARCODE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBarCode"), HtmlInputHidden).Value
                                        .SIC_ITCSLNO = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItcSlno"), HtmlInputHidden).Value
                                        .SIN_ORDER = CStr(Iter + 1)
                                        .SIN_QTY = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("txtIssueQty"), HtmlInputText).Value
                                        .SU_CODE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidSuCode"), HtmlInputHidden).Value
                                        .TX_CODE = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidTaxCode"), HtmlInputHidden).Value
                                        .UserCode = Session("UserCode")
                                        .MultiHospitalCode = Session("HoCode")
                                        If CBool(ViewState("CentralHospital")) = True Then
                                            .SIC_DESTMHCODE = ddlHospital.SelectedValue
                                            .SIC_DESTSTCODE = Me.hidOutlet.Value
                                        Else
                                            .SIC_DESTMHCODE = Session("HoCode")
                                            .SIC_DESTSTCODE = ""
                                        End If
                                    End With
                                    dtoDetList.Add(dtoSup)
                                End If
                            Next
                            .SIC_DETL = dtoDetList
                        End With

                        ' Same success rule as the direct save. A failure message is also passed
                        ' to setRowIndicationForItem in the browser, and a non-string result shows
                        ' nothing.
                        objmsg = New PharmacyStoreBLL().SaveIssuetoStore(dto)
                        If TypeOf (objmsg) Is String Then
                            If objmsg.ToString.Trim.Length = 10 Then
                                Me.hidSicSlno.Value = objmsg.ToString.Trim
                                _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully');", False)
                                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                                Me.LoadRepeater(hidSicSlno.Value)
                            Else
                                _genFun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(objmsg.ToString()) & "');", False)
                                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');setRowIndicationForItem('" & HttpUtility.JavaScriptStringEncode(objmsg.ToString()) & "');", True)
                            End If
                        End If
                    End If
                ElseIf Me.AllowDelete Then
                    ' A saved request issue, as LoadRepeater leaves it, is cancelled here with an
                    ' empty reason, and only for users holding the delete right. Without that
                    ' right the click does nothing.
                    objmsg = New PharmacyStoreBLL().CancelIssuetoStore(hidSicSlno.Value, Session("StoreCounter"), hidsrslno.Value, "")
                    ' CancelIssuetoStore results: True reloads the now-cancelled issue, False
                    ' reports a deletion error, and any non-Boolean result is shown as the
                    ' message.
                    If TypeOf (objmsg) Is Boolean Then
                        If CBool(objmsg) = True Then
                            _genFun.RunScript(Me, "ShowError('Info','Data Deleted Successfully');", False)
                            _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                            Me.LoadRepeater(hidSicSlno.Value)
                        Else
                            _genFun.RunScript(Me, "ShowError('Warning','Error on Deletion');", False)
                            _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                        End If
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(objmsg.ToString()) & "');", False)
                        _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                    End If
                End If
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns False after showing the first problem it finds, and True otherwise. Header fields
    ''' are checked only while the issue is unsaved, in the order issued by, received by,
    ''' destination store. Each header failure script also re-enables btSave, so the user can
    ''' correct the field and retry.
    ''' </summary>
    Private Function ValidateControls() As Boolean
        If hidSicSlno.Value.Trim.Length = 0 Then
            If txtIssuedBy.Value.Trim.Length = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter issued by name');$('#btSave').removeAttr('disabled');", True)
                _genFun.RunScript(Me, "SetQuantity('Y');", True)
                txtIssuedBy.Focus()
                Return False
            ElseIf txtReceivedBy.Value.Trim.Length = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter received by name');$('#btSave').removeAttr('disabled');", True)
                _genFun.RunScript(Me, "SetQuantity('Y');", True)
                txtReceivedBy.Focus()
                Return False
            ElseIf hidOutlet.Value.Trim.Length = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please select a store');$('#btSave').removeAttr('disabled');", True)
                _genFun.RunScript(Me, "SetQuantity('Y');", True)
                txtOutlet.Focus()
                Return False
            End If
        End If
        If hidSicSlno.Value.Trim.Length = 0 Then
            Dim qty As String
            If hidTranstype.Value = "D" Then
                ' A direct issue also needs at least one line in the grid. On failure the save
                ' button is disabled rather than re-enabled, and focus goes to the footer item
                ' box, because an item has to be added first.
                If RptDirectIssue.Items.Count <= 0 Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please add any item');$('#btSave').attr('disabled','disabled');", False)
                    _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                    Dim ctrl As Control
                    ctrl = RptDirectIssue.Controls(RptDirectIssue.Controls.Count - 1).Controls(0)
                    CType(ctrl.FindControl("txtFooterItemDesc"), HtmlInputText).Focus()
                    ctrl = Nothing
                    Return False

                End If
            ElseIf hidTranstype.Value = "R" Then
                For i As Integer = 0 To RptDirectIssue.Items.Count - 1 Step 1
                    qty = CType(RptDirectIssue.Items.Item(i).FindControl("txtIssueQty"), HtmlInputText).Value
                Next
            End If
        End If
        ' A saved issue, with hidSicSlno filled, always passes, which lets btSavenew_Click reach
        ' its cancel paths.
        Return True
    End Function

    'Control in Repeater whose Batch is to be set
    Protected Sub btnSetBatch_ServerClick(sender As Object, e As EventArgs) Handles btnSetBatch.ServerClick
        ' Fills the batch picker with the stocked batches kept in ViewState for hidSelItCode, and
        ' pre-ticks them in stored order until their quantities cover hidCurValue. Example with a
        ' quantity of 10 and batches of 4, 5, 3 and 6: the first three are ticked, since 4 + 5 + 3
        ' = 12, and the loop stops at the fourth because 12 already covers 10. The user can then
        ' change the ticks before btnDrawTable_ServerClick applies them.
        Try
            Dim batchtable As DataTable = ViewState("Batchtable")
            Dim batchQty As String
            Dim selItemCode As String = hidSelItCode.Value
            Dim pendingQty As String = hidCurValue.Value
            Dim oldVal = hidCurValue.Value
            Dim balBatchQty As Integer = 0
            Dim curbalInt As Integer = 0
            ' When ViewState holds no Batchtable, this Select throws and the catch logs it. An
            ' item with no stocked batch shows nothing and opens no dialog.
            Dim batchRows As DataRow() = batchtable.Select("IT_CODE='" & selItemCode & "'")
            If batchRows.Count > 0 Then
                RptBatchData.DataSource = batchRows.CopyToDataTable
                RptBatchData.DataBind()
                For iter As Integer = 0 To RptBatchData.Items.Count - 1 Step 1
                    batchQty = CType(RptBatchData.Items(iter).FindControl("hidBatchQty"), HtmlInputHidden).Value
                    ' balBatchQty and curbalInt are Integers, so fractional quantities are rounded
                    ' as they are assigned. pendingQty holds the running remainder as text between
                    ' rounds.
                    balBatchQty = pendingQty - CDbl(batchQty)
                    ' The loop stops once the batches already ticked cover the original quantity.
                    ' Both branches below tick the current batch, so every batch reached before
                    ' that point is ticked whatever its remainder.
                    If (oldVal - curbalInt) <= 0 Then
                        Exit For
                    End If
                    If balBatchQty > 0 Then
                        CType(RptBatchData.Items(iter).FindControl("chkSelBatch"), HtmlInputCheckBox).Checked = True
                        pendingQty = CStr(balBatchQty)
                    Else
                        pendingQty = CStr(balBatchQty)
                        CType(RptBatchData.Items(iter).FindControl("chkSelBatch"), HtmlInputCheckBox).Checked = True
                    End If
                    curbalInt = curbalInt + CDbl(batchQty)
                Next
                ' SetDialog is sent only when batches were found for the item.
                _genFun.RunScript(Me, "SetDialog();", True)
                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    'Reset Batch Repeater while clicking on Batch input (And Get Batches)
    Protected Sub btnDrawTable_ServerClick(sender As Object, e As EventArgs) Handles btnDrawTable.ServerClick
        ' Rebuilds RptItemDetails from the posted rows. Each row of the selected item is replaced
        ' by one row per ticked batch in the picker. Every other row is copied as posted, with its
        ' typed quantity, so entries on other items survive the rebind. The batch rows split
        ' hidCurValue over the ticked batches in picker order, giving each batch at most its own
        ' stock.
        Try
            Dim docDate As DateTime

            Dim BatchCopyTable = New DataTable

            BatchCopyTable.Columns.Add("ITD_EXPDATE")
            BatchCopyTable.Columns.Add("ITC_BATCHNO")
            BatchCopyTable.Columns.Add("ITN_MRP")
            BatchCopyTable.Columns.Add("ITN_STRIP")
            BatchCopyTable.Columns.Add("ITN_QTY")
            BatchCopyTable.Columns.Add("SU_CODE")
            BatchCopyTable.Columns.Add("ITC_DOCNO")
            BatchCopyTable.Columns.Add("ITD_DOCDT")
            BatchCopyTable.Columns.Add("ITC_DOCTYPE")
            BatchCopyTable.Columns.Add("ITC_SLNO")
            BatchCopyTable.Columns.Add("ITN_PRATE")
            BatchCopyTable.Columns.Add("ITN_PACK")
            BatchCopyTable.Columns.Add("TX_CODE")
            BatchCopyTable.Columns.Add("ITC_PURTYPE")
            BatchCopyTable.Columns.Add("ITC_MRPTYPE")
            BatchCopyTable.Columns.Add("ITN_ORIGINALMRP")
            BatchCopyTable.Columns.Add("IT_CODE")
            BatchCopyTable.Columns.Add("SRN_QTY")
            BatchCopyTable.Columns.Add("SRC_SLNO")
            BatchCopyTable.Columns.Add("SR_NO")
            BatchCopyTable.Columns.Add("SRD_DATE")
            BatchCopyTable.Columns.Add("SRC_CANCEL")
            BatchCopyTable.Columns.Add("SRN_SUPQTY")
            BatchCopyTable.Columns.Add("SRN_ORDER")
            BatchCopyTable.Columns.Add("SRN_CANQTY")
            BatchCopyTable.Columns.Add("ISS_QTY")
            BatchCopyTable.Columns.Add("ITC_DESC")
            BatchCopyTable.Columns.Add("ITN_QOH")
            BatchCopyTable.Columns.Add("RKC_DESC")
            BatchCopyTable.Columns.Add("PQOH")
            BatchCopyTable.Columns.Add("BALQTY")
            BatchCopyTable.Columns.Add("PDN_BARCODE")
            BatchCopyTable.Columns.Add("ITC_MANUBARCODE")
            BatchCopyTable.Columns.Add("BatchAdded")

            Dim ItemDt As DataTable = ViewState("ItemTable")
            Dim selItemCode As String = hidSelItCode.Value
            Dim issueVal As Integer = 0
            Dim diff As Integer = 0
            Dim drcopy As DataRow
            Dim expDate As DateTime = Nothing

            'BatchShowing
            For Iter = 0 To Me.RptItemDetails.Items.Count - 1
                'Add item detail If the Itemcode of the row matching
                If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItCode"), HtmlInputHidden).Value.Trim = selItemCode Then
                    'Add batch detail for the total quantity
                    For Iter2 = 0 To RptBatchData.Items.Count - 1
                        ' Only ticked batches become rows. Each new row takes batch fields from
                        ' the picker and request fields from the item row being replaced, and is
                        ' flagged BatchAdded "Y".
                        If CType(RptBatchData.Items(Iter2).FindControl("chkSelBatch"), HtmlInputCheckBox).Checked = True Then
                            drcopy = BatchCopyTable.NewRow
                            _genFun.ConvertToDate(CType(RptBatchData.Items(Iter2).FindControl("hidExpDate"), HtmlInputHidden).Value, expDate, "dd/MM/yyyy")
                            _genFun.ConvertToDate(CType(RptBatchData.Items(Iter2).FindControl("hidDocDate"), HtmlInputHidden).Value, docDate, "dd/MM/yyyy")
                            ' issueVal is the amount still unassigned: hidCurValue less the
                            ' running total in diff. With 10 to issue over ticked batches of 4, 5
                            ' and 3, the rows get 4, 5 and 1, and any further ticked batch gets 0.
                            issueVal = hidCurValue.Value - diff
                            drcopy("ITD_EXPDATE") = expDate
                            drcopy("ITC_BATCHNO") = CType(RptBatchData.Items(Iter2).FindControl("hidBatchNo"), HtmlInputHidden).Value
                            drcopy("ITN_MRP") = CType(RptBatchData.Items(Iter2).FindControl("hidMrpRate"), HtmlInputHidden).Value
                            drcopy("ITN_STRIP") = CType(RptBatchData.Items(Iter2).FindControl("hidStripQty"), HtmlInputHidden).Value
                            drcopy("ITN_QTY") = CType(RptBatchData.Items(Iter2).FindControl("hidBatchQty"), HtmlInputHidden).Value
                            drcopy("SU_CODE") = CType(RptBatchData.Items(Iter2).FindControl("hidSuCode"), HtmlInputHidden).Value
                            drcopy("ITC_DOCNO") = CType(RptBatchData.Items(Iter2).FindControl("hidDocNo"), HtmlInputHidden).Value
                            drcopy("ITD_DOCDT") = docDate
                            drcopy("ITC_DOCTYPE") = CType(RptBatchData.Items(Iter2).FindControl("hidDocType"), HtmlInputHidden).Value
                            drcopy("ITC_SLNO") = CType(RptBatchData.Items(Iter2).FindControl("hidItcSlno"), HtmlInputHidden).Value
                            drcopy("ITN_PRATE") = CType(RptBatchData.Items(Iter2).FindControl("hidPurRate"), HtmlInputHidden).Value
                            drcopy("ITN_PACK") = CType(RptBatchData.Items(Iter2).FindControl("hidBoxQty"), HtmlInputHidden).Value
                            drcopy("TX_CODE") = CType(RptBatchData.Items(Iter2).FindControl("hidTaxCode"), HtmlInputHidden).Value
                            drcopy("ITC_PURTYPE") = CType(RptBatchData.Items(Iter2).FindControl("hidPurType"), HtmlInputHidden).Value
                            drcopy("ITC_MRPTYPE") = CType(RptBatchData.Items(Iter2).FindControl("hidMrpType"), HtmlInputHidden).Value
                            drcopy("ITN_ORIGINALMRP") = CType(RptBatchData.Items(Iter2).FindControl("hidOriginalMrp"), HtmlInputHidden).Value
                            drcopy("IT_CODE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItCode"), HtmlInputHidden).Value.Trim
                            drcopy("SRN_QTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidReqQty"), HtmlInputHidden).Value.Trim
                            drcopy("SRC_SLNO") = ""
                            drcopy("SR_NO") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidSrNo"), HtmlInputHidden).Value.Trim
                            drcopy("SRD_DATE") = ""
                            drcopy("SRC_CANCEL") = ""
                            drcopy("SRN_SUPQTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidprevqty"), HtmlInputHidden).Value.Trim
                            drcopy("SRN_ORDER") = ""
                            drcopy("SRN_CANQTY") = 0
                            ' A batch takes at most its own quantity, and a smaller remainder is
                            ' issued in full. Once nothing remains, the row gets 0, and the
                            ' issueVal set in that branch is replaced at the top of the next pass.
                            If issueVal > 0 Then
                                If issueVal = CType(RptBatchData.Items(Iter2).FindControl("hidBatchQty"), HtmlInputHidden).Value Then
                                    issueVal = CType(RptBatchData.Items(Iter2).FindControl("hidBatchQty"), HtmlInputHidden).Value
                                ElseIf issueVal > CType(RptBatchData.Items(Iter2).FindControl("hidBatchQty"), HtmlInputHidden).Value Then
                                    issueVal = CType(RptBatchData.Items(Iter2).FindControl("hidBatchQty"), HtmlInputHidden).Value
                                End If
                                diff = diff + issueVal
                                drcopy("ISS_QTY") = issueVal
                            Else
                                drcopy("ISS_QTY") = 0
                                issueVal = hidCurValue.Value - CType(RptBatchData.Items(Iter2).FindControl("hidBatchQty"), HtmlInputHidden).Value
                            End If
                            drcopy("ITC_DESC") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hiditcDesc"), HtmlInputHidden).Value.Trim
                            drcopy("ITN_QOH") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidQoh"), HtmlInputHidden).Value.Trim
                            drcopy("RKC_DESC") = CType(RptBatchData.Items(Iter2).FindControl("hidRack"), HtmlInputHidden).Value
                            drcopy("PQOH") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPQoh"), HtmlInputHidden).Value.Trim
                            drcopy("BALQTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidbalqty"), HtmlInputHidden).Value.Trim
                            drcopy("PDN_BARCODE") = CType(RptBatchData.Items(Iter2).FindControl("hidBarCode"), HtmlInputHidden).Value
                            drcopy("ITC_MANUBARCODE") = CType(RptBatchData.Items(Iter2).FindControl("hidManBarCode"), HtmlInputHidden).Value
                            drcopy("BatchAdded") = "Y"
                            BatchCopyTable.Rows.Add(drcopy)
                        End If

                    Next
                Else
                    drcopy = BatchCopyTable.NewRow

                    ' Rows of other items are copied as posted. Blank expiry, MRP, strip,
                    ' quantity, doc date and purchase rate values become DBNull rather than empty
                    ' strings.
                    If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidExpDate"), HtmlInputHidden).Value.Trim.Length <> 0 Then
                        _genFun.ConvertToDate(CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidExpDate"), HtmlInputHidden).Value, expDate, "dd/MM/yyyy")
                        drcopy("ITD_EXPDATE") = expDate
                    Else
                        drcopy("ITD_EXPDATE") = DBNull.Value
                    End If

                    drcopy("ITC_BATCHNO") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBatchNo"), HtmlInputHidden).Value.Trim

                    If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidMrpRate"), HtmlInputHidden).Value.Trim.Length <> 0 Then
                        drcopy("ITN_MRP") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidMrpRate"), HtmlInputHidden).Value.Trim
                    Else
                        drcopy("ITN_MRP") = DBNull.Value
                    End If

                    If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidStripQty"), HtmlInputHidden).Value.Trim.Length <> 0 Then
                        drcopy("ITN_STRIP") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidStripQty"), HtmlInputHidden).Value.Trim
                    Else
                        drcopy("ITN_STRIP") = DBNull.Value
                    End If


                    If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBatchQty"), HtmlInputHidden).Value.Trim.Length <> 0 Then
                        drcopy("ITN_QTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBatchQty"), HtmlInputHidden).Value.Trim
                    Else
                        drcopy("ITN_QTY") = DBNull.Value
                    End If

                    drcopy("SU_CODE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidSuCode"), HtmlInputHidden).Value.Trim
                    drcopy("ITC_DOCNO") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocNo"), HtmlInputHidden).Value.Trim


                    If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocDate"), HtmlInputHidden).Value.Trim.Length <> 0 Then
                        _genFun.ConvertToDate(CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocDate"), HtmlInputHidden).Value, docDate, "dd/MM/yyyy")
                        drcopy("ITD_DOCDT") = docDate
                    Else
                        drcopy("ITD_DOCDT") = DBNull.Value
                    End If

                    drcopy("ITC_DOCTYPE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidDocType"), HtmlInputHidden).Value.Trim
                    drcopy("ITC_SLNO") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItcSlno"), HtmlInputHidden).Value.Trim

                    If CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPurRate"), HtmlInputHidden).Value.Trim.Length <> 0 Then
                        drcopy("ITN_PRATE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPurRate"), HtmlInputHidden).Value.Trim
                    Else
                        drcopy("ITN_PRATE") = DBNull.Value
                    End If

                    drcopy("ITN_PACK") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBoxQty"), HtmlInputHidden).Value.Trim
                    drcopy("TX_CODE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidTaxCode"), HtmlInputHidden).Value.Trim
                    drcopy("ITC_PURTYPE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPurType"), HtmlInputHidden).Value.Trim
                    drcopy("ITC_MRPTYPE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidMrpType"), HtmlInputHidden).Value.Trim
                    drcopy("ITN_ORIGINALMRP") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidOriginalMrp"), HtmlInputHidden).Value.Trim
                    drcopy("IT_CODE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidItCode"), HtmlInputHidden).Value.Trim
                    drcopy("SRN_QTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidReqQty"), HtmlInputHidden).Value.Trim
                    drcopy("SRC_SLNO") = DBNull.Value
                    drcopy("SR_NO") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidSrNo"), HtmlInputHidden).Value.Trim
                    drcopy("SRD_DATE") = DBNull.Value
                    drcopy("SRC_CANCEL") = DBNull.Value
                    drcopy("SRN_SUPQTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidprevqty"), HtmlInputHidden).Value.Trim
                    drcopy("SRN_ORDER") = DBNull.Value
                    drcopy("SRN_CANQTY") = DBNull.Value
                    ' ISS_QTY comes from the issue box the user typed in, so quantities already
                    ' entered on other items are kept through the rebind.
                    drcopy("ISS_QTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("txtIssueQty"), HtmlInputText).Value.Trim
                    drcopy("ITC_DESC") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hiditcDesc"), HtmlInputHidden).Value.Trim
                    drcopy("ITN_QOH") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidQoh"), HtmlInputHidden).Value.Trim
                    drcopy("RKC_DESC") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidrakdesc"), HtmlInputHidden).Value.Trim
                    drcopy("PQOH") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidPQoh"), HtmlInputHidden).Value.Trim
                    drcopy("BALQTY") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidbalqty"), HtmlInputHidden).Value.Trim
                    drcopy("PDN_BARCODE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBarCode"), HtmlInputHidden).Value.Trim
                    drcopy("ITC_MANUBARCODE") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidManBarCode"), HtmlInputHidden).Value.Trim
                    drcopy("BatchAdded") = CType(Me.RptItemDetails.Items.Item(Iter).FindControl("hidBatchAdded"), HtmlInputHidden).Value.Trim
                    BatchCopyTable.Rows.Add(drcopy)
                End If

            Next

            Me.RptItemDetails.DataSource = BatchCopyTable
            Me.RptItemDetails.DataBind()
            ' After rebinding, the totals are recomputed from the new rows, as after a search.
            ' lbltotissue receives the raw sum without formatting, while the amount uses
            ' QtyDecimal places with grouping off.
            Dim tissueQty2 As Double = 0
            Dim amt2 As Double = 0
            Dim rate2 As Double = 0
            For itemi As Integer = 0 To RptItemDetails.Items.Count - 1
                With RptItemDetails
                    tissueQty2 = tissueQty2 + Val(CType(.Items.Item(itemi).FindControl("txtIssueQty"), HtmlInputText).Value)

                    Select Case AmountOn
                        Case "M"
                            If CType(.Items.Item(itemi).FindControl("hidMrpRate"), HtmlInputHidden).Value.Trim.Length <> 0 Then rate2 = CType(.Items.Item(itemi).FindControl("hidMrpRate"), HtmlInputHidden).Value.Trim
                            amt2 = amt2 + (Val(CType(.Items.Item(itemi).FindControl("txtIssueQty"), HtmlInputText).Value) * rate2)
                        Case "P"
                            If CType(.Items.Item(itemi).FindControl("hidPurRate"), HtmlInputHidden).Value.Trim.Length <> 0 Then rate2 = CType(.Items.Item(itemi).FindControl("hidPurRate"), HtmlInputHidden).Value.Trim
                            amt2 = amt2 + (Val(CType(.Items.Item(itemi).FindControl("txtIssueQty"), HtmlInputText).Value) * rate2)
                    End Select
                End With
            Next
            lbltotissue.InnerText = tissueQty2
            lblamount.InnerText = FormatNumber(amt2, QtyDecimal, , , TriState.False)
            ' Picking batches counts as a change worth saving, so the save button is re-enabled in
            ' the browser.
            _genFun.RunScript(Me, "$('#btSave').removeAttr('disabled');", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the saved issue with the user's reason. The SetQuantity script is sent first, so it
    ''' runs even when the user lacks the delete right and the handler returns at once.
    ''' </summary>
    Protected Sub btDelete_ServerClick(sender As Object, e As EventArgs) Handles btDelete.ServerClick
        _genFun.RunScript(Me, "SetQuantity('Y');", True)
        If Not Me.AllowDelete Then Return
        Dim objmsg As New Object
        If Len(Trim(hdnremark.Value)) > 0 Then
            ' Single quotes in the reason are doubled before it is passed on, so "it's" travels as
            ' "it''s". The results are handled as in the cancel branch of btSavenew_Click: True
            ' reloads the issue, False reports an error, and anything else is shown as the
            ' message.
            objmsg = New PharmacyStoreBLL().CancelIssuetoStore(hidSicSlno.Value, Session("StoreCounter"), hidsrslno.Value, hdnremark.Value.Replace("'", "''"))
            If TypeOf (objmsg) Is Boolean Then
                If CBool(objmsg) = True Then
                    _genFun.RunScript(Me, "ShowError('Info','Data Deleted Successfully');", False)
                    _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                    Me.LoadRepeater(hidSicSlno.Value)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Error on Deletion');", False)
                    _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','" & HttpUtility.JavaScriptStringEncode(objmsg.ToString()) & "');", False)
                _genFun.RunScript(Me, "setPageHeight();SetQuantity('Y');", True)
            End If
        Else
            ' A blank reason sends only the warning. Nothing is cancelled, and the issue view
            ' stays as it was.
            _genFun.RunScript(Me, "ShowError('Warning','Reason cannot be empty');", False)
        End If
    End Sub

    ''' <summary>
    ''' The new-entry button only resets the page. Nothing is saved or cancelled.
    ''' </summary>
    Protected Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.ServerClick

        Me.PageReset()
    End Sub
    ''' <summary>
    ''' Returns the page to an empty direct issue. Header inputs are unlocked and cleared, issued-by
    ''' is set to the session user, the hospital list is reloaded, and only RptDirectIssue is shown.
    ''' Totals and info labels are zeroed, and the mode becomes "D" with no serial, edit flag or
    ''' request serial. Save is shown but disabled until AddRow enables it.
    ''' </summary>
    Public Sub PageReset()
        Me.txtReqNo.Value = ""
        Me.txtIssuedBy.Disabled = False
        Me.txtIssuedBy.Value = Session("UserName")
        Me.txtReceivedBy.Disabled = False
        Me.txtReceivedBy.Value = ""
        Me.ddlHospital.Enabled = True
        ' LoadHospital runs here whether or not the store is central. The picker's visibility is
        ' left as Page_Load set it.
        LoadHospital()
        Div_Issue_Date.InnerText = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
        Me.txtOutlet.Disabled = False
        Me.txtOutlet.Value = ""
        Me.hidOutlet.Value = ""
        Me.txtManIndentNo.Disabled = False
        Me.txtManIndentNo.Value = ""
        _genFun.RunScript(Me, "$('#tdIssueNo').hide();", False)

        Me.lbltotissue.InnerText = "00"
        Me.lblamount.InnerText = "0.00"
        RptDirectIssue.DataSource = New DataTable
        RptDirectIssue.DataBind()
        RptDirectIssue.Visible = True
        RptItemDetailss.Visible = False
        RptItemDetails.Visible = False
        Me.lblPrevissQty.InnerText = "0"
        Me.lblBalQty.InnerText = "0"
        Me.lblQtyinPack.InnerText = "0"
        Me.lblQtyinBox.InnerText = "0"
        _genFun.RunScript(Me, "$('#btNew').hide();", False)
        btSave.Visible = True
        btSave.Disabled = True
        Me.btnEntryCancel.Disabled = True
        hidTranstype.Value = "D"
        hidSicSlno.Value = ""
        hdnMode.Value = ""
        hidsrslno.Value = ""
        _genFun.RunScript(Me, "$('#divCancel').hide();", False)

    End Sub

    ''' <summary>
    ''' Page method the browser calls with a dd/MM/yyyy date. It runs with session access so it can
    ''' read the store counter. It returns the CheckMonthlyProcessExists result for that date with
    ''' "S", returns 2 when the text is not a valid date, and returns 3 for any other failure.
    ''' </summary>
    <WebMethod(EnableSession:=True)>
    Public Shared Function CheckMonthlyProcessexists(ByVal paramData As String) As Integer
        Dim gf As New GenFunction
        Try

            Dim dtDocDate As Date

            ' The method is Shared, so it builds its own GenFunction and reads the session through
            ' HttpContext.Current. An unparsable date is raised as an exception so that the catch
            ' can map it to 2.
            If gf.ConvertToDate(paramData, dtDocDate, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid date")
            End If

            Dim result As Integer = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().CheckMonthlyProcessExists(HttpContext.Current.Session("StoreCounter"), dtDocDate, "S")
            Return result
        Catch ex As Exception
            gf.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The mapping goes by message text, so any failure whose message contains "Invalid
            ' date" also yields 2.
            If ex.Message.Contains("Invalid date") Then
                Return 2
            Else
                Return 3
            End If
        End Try
    End Function
End Class
