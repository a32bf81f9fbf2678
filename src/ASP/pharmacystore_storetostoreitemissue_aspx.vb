' Builds this page's fixed control tree in code and writes its markup, turning the page's declared
' head, script and form fields into server controls that the inherited page logic can read and
' set. The constructor records the page's virtual path and, once for all instances, loads the
' shared string resource and the file dependency list. __BuildControl__control2 assembles the head
' from one title and six stylesheet links, then hands rendering to __Render__control2.
' __Render__control2 interleaves slices of that resource with live values from the query string,
' session, view state and base-class properties, so the emitted client script carries server
' settings. The remaining builders each create one control, store it in its page field, set its ID
' and attributes, and nest child controls through IParserAccessor.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class pharmacystore_storetostoreitemissue_aspx
        Inherits Global.PharmacyStore_StoreToStoreItemIssue
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across every instance of this class, so the resource read and dependency setup in
        ''' the constructor happen only for the first page object created, not on each request.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Runs for each request's page object; only the first run fills the shared resource and
        ''' dependency fields that the render method and the dependency check rely on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Fixes the app-relative path so relative URLs such as the stylesheet links resolve
            ' against the ~/PharmacyStore/ folder.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/StoreToStoreItemIssue.aspx"
            ' Without this guard every request would reread the resource and rebuild the
            ' dependency list; later instances reuse the shared values instead.
            If Not __initialized Then
                ' The render method later copies byte ranges out of this resource, so it must be
                ' loaded before any instance renders.
                __stringResource = Me.ReadStringResource()
                ' A bound of 1 gives two slots, indices 0 and 1, one for the markup file and one
                ' for its code-behind.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/StoreToStoreItemIssue.aspx"
                dependencies(1) = "~/PharmacyStore/StoreToStoreItemIssue.aspx.vb"
                ' A change to either listed file marks the built page as stale, so both must stay
                ' in the list.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set last, so the flag turns true only after both shared fields have been
                ' assigned.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based wiring of Page_Load and similar handlers, so page
        ''' events only fire through handlers attached in code, for example with Handles clauses in
        ''' the code-behind.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Creates an empty title element; any title text comes from elsewhere, since none is set
        ''' here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As HtmlTitle = New HtmlTitle()
            Return title
        End Function

        ''' <summary>
        ''' HtmlLink exposes only Href as a typed property, so rel and type are added through
        ''' IAttributeAccessor and render verbatim as attributes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            ' Unlike the three links above, this path and chosen/chosen.css have no ../ prefix, so
            ' they resolve inside the page's own PharmacyStore folder rather than next to it.
            link.Href = "css/CommonStyles.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "chosen/chosen.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Order matters: the title and the six links are added as head children in a fixed
        ''' sequence, and __Render__control2 later renders them by position.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As HtmlHead = New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim emrStyleLink, patientRecordLink, nsStyleLink, commonStylesLink, jqueryUiLink, chosenLink As HtmlLink
            Dim parser As IParserAccessor = CType(head, IParserAccessor)
            ' The title becomes Controls(0) and each later AddParsedSubObject takes the next
            ' index, ending with chosenLink at Controls(6); reordering these calls would make the
            ' render method emit the wrong tags in the wrong places.
            parser.AddParsedSubObject(title)
            emrStyleLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(emrStyleLink)
            patientRecordLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(patientRecordLink)
            nsStyleLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(nsStyleLink)
            commonStylesLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(commonStylesLink)
            jqueryUiLink = Me.__BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            chosenLink = Me.__BuildControl__control9()
            parser.AddParsedSubObject(chosenLink)
            ' With a render delegate set, the head's children are written by __Render__control2
            ' instead of in plain child order, which lets resource text and script be placed
            ' between the links.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return head
        End Function

        ''' <summary>
        ''' Writes the head's contents: title and four links, a resource slice, the last two links,
        ''' then one long client script assembled from resource slices and server values. Each
        ''' WriteUTF8ResourceString call copies a range given as offset and length, and the ranges
        ''' are contiguous, for example 0+349 gives the next offset 349, and 349+556 gives 905.
        ''' Changing any literal or inserted value here without matching the surrounding slices
        ''' would break the script's syntax.
        ''' </summary>
        Private Sub __Render__control2(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(writer)
            parameterContainer.Controls(1).RenderControl(writer)
            parameterContainer.Controls(2).RenderControl(writer)
            parameterContainer.Controls(3).RenderControl(writer)
            parameterContainer.Controls(4).RenderControl(writer)
            ' Sits between Controls(4) and Controls(5), so the jQuery UI and chosen stylesheet
            ' links come after this first slice.
            Me.WriteUTF8ResourceString(writer, 0, 349, True)
            parameterContainer.Controls(5).RenderControl(writer)
            parameterContainer.Controls(6).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 349, 556, True)
            ' Request's indexer looks the key up across query string, form, cookies and server
            ' variables; the value is escaped for a JavaScript string literal so quotes or
            ' backslashes in it cannot end the surrounding string.
            writer.Write(HttpUtility.JavaScriptStringEncode(Request("Paefrom")))
            Me.WriteUTF8ResourceString(writer, 905, 3090, True)
            ' The store counter from session is placed between single quotes as the stcode value
            ' of the lookup URL; the same session key is reused in each branch below.
            writer.Write(Session("StoreCounter"))
            writer.Write("';" & vbCrLf & "                        break;" & vbCrLf & "                    case ""RptDirectIssue_txtFooterItemDesc"":" & vbCrLf & "                        if ('")
            ' The script compares this value with 'N': when equal the footer item lookup requests
            ' PS_GetMedicineSingleBatchDetails, otherwise INPN_GetPurchaseorderMedicineDetails,
            ' both filtered by the store counter.
            writer.Write(BatchSelection)
            writer.Write("' == 'N') {" & vbCrLf & "                            RequestUrl = ""PharmacyStoreAjaxRequest.aspx?ReqType=PS_GetMedicineSingleBatchDetails&Word="" + escape(sCurWord.toUpperCase()) + ""&stcode="" + '")
            writer.Write(Session("StoreCounter"))
            writer.Write("';" & vbCrLf & "                        }" & vbCrLf & "                        else {" & vbCrLf & "                            RequestUrl = ""PharmacyStoreAjaxRequest.aspx?ReqType=INPN_GetPurchaseorderMedicineDetails&Word="" + escape(sCurWord.toUpperCase()) + ""&stcode="" + '")
            writer.Write(Session("StoreCounter"))
            writer.Write("';" & vbCrLf & "                        }" & vbCrLf & vbCrLf & "                        break;" & vbCrLf & "                    case ""txtOutlet"":" & vbCrLf & "                        if ('")
            ' When this view state value prints as True, the outlet lookup sends the currently
            ' selected ddlHospital value as MhCode; otherwise it sends the HoCode session value,
            ' so ddlHospital must keep that ID for the script to find it.
            writer.Write(ViewState("CentralHospital"))
            writer.Write("' == ""True"") {" & vbCrLf & "                            RequestUrl = ""PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word="" + escape(sCurWord) + ""&MhCode="" + $(""#ddlHospital"").val() + ""&St_Code="" + '")
            writer.Write(Session("StoreCounter"))
            writer.Write("';" & vbCrLf & "                        }" & vbCrLf & "                        else {" & vbCrLf & "                            RequestUrl = ""PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word="" + escape(sCurWord) + ""&MhCode="" + '")
            writer.Write(Session("HoCode"))
            writer.Write("' + ""&St_Code="" + '")
            writer.Write(Session("StoreCounter"))
            ' The offset 3995 continues the chain, since 905+3090 equals 3995; this slice is the
            ' longest one and runs to offset 25612.
            Me.WriteUTF8ResourceString(writer, 3995, 21617, True)
            writer.Write(BatchSelection)
            Me.WriteUTF8ResourceString(writer, 25612, 392, True)
            ' AllowExcessQty is written into the script twice, with 392 and 1376 byte slices
            ' around it, and each use is interpolated raw, so the property's string form is what
            ' the script compares.
            writer.Write(AllowExcessQty)
            Me.WriteUTF8ResourceString(writer, 26004, 1376, True)
            writer.Write(AllowExcessQty)
            Me.WriteUTF8ResourceString(writer, 27380, 2324, True)
            ' QtyDecimal lands inside toFixed('...'): with a value of 2,
            ' parseFloat('3.456').toFixed('2') gives "3.46", and an empty value becomes
            ' toFixed('') which JavaScript reads as zero places, giving a whole number.
            writer.Write(QtyDecimal)
            writer.Write("'));" & vbCrLf & "            $(txt).val(nCurVal);" & vbCrLf & "            if ('")
            writer.Write(BatchSelection)
            Me.WriteUTF8ResourceString(writer, 29704, 851, True)
            writer.Write(BatchSelection)
            Me.WriteUTF8ResourceString(writer, 30555, 1465, True)
            writer.Write(BatchSelection)
            Me.WriteUTF8ResourceString(writer, 32020, 8793, True)
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 40813, 514, True)
            writer.Write(QtyDecimal)
            writer.Write("'));" & vbCrLf & "            $('#RptDirectIssue_txtFooterMrpRate').val(parseFloat(ITN_MRP).toFixed('")
            ' InveDecimal sets the decimal places for the MRP, purchase rate and original MRP
            ' footer fields, while QtyDecimal keeps governing the quantity fields, so the two
            ' settings can differ.
            writer.Write(InveDecimal)
            writer.Write("'));" & vbCrLf & "            $('#RptDirectIssue_txtFooterPurRate').val(parseFloat(itn_lprate).toFixed('")
            writer.Write(InveDecimal)
            writer.Write("'));" & vbCrLf & "            $('#RptDirectIssue_txtFooterOrigMrp').val(parseFloat(ITN_ORIGINALMRP).toFixed('")
            writer.Write(InveDecimal)
            writer.Write("'));" & vbCrLf & "            $('#RptDirectIssue_hidfootersucode').val(SU_CODE);" & vbCrLf & "            $('#RptDirectIssue_hidfooterbatchqty').val(parseFloat(ITN_QTY).toFixed('")
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 41327, 1284, True)
            writer.Write(QtyDecimal)
            writer.Write("') + ""Box"" + parseFloat(ITN_PACK).toFixed('")
            writer.Write(QtyDecimal)
            ' Pack and box counts from the chosen batch are shown in the lblQtyinPack and
            ' lblQtyinBox elements, rounded to QtyDecimal places.
            writer.Write("'))" & vbCrLf & "            $('#lblQtyinPack').html(parseFloat(ITN_STRIP).toFixed('")
            writer.Write(QtyDecimal)
            writer.Write("'));" & vbCrLf & "            $('#lblQtyinBox').html(parseFloat(ITN_PACK).toFixed('")
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 42611, 2880, True)
            writer.Write(QtyDecimal)
            writer.Write("'));" & vbCrLf & "            $('#lblQtyinBox').html(parseFloat($(tr).attr('data-itnbox')).toFixed('")
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 45491, 1385, True)
            ' When AmountOn prints as P the line total is quantity times rate, otherwise quantity
            ' times MRP; for example qty 4, rate 2.5 and MRP 3 give 10 with P and 12 otherwise,
            ' then rounded to QtyDecimal places.
            writer.Write(AmountOn)
            writer.Write("' == 'P') {" & vbCrLf & "                var totamt = (parseFloat(qty) * parseFloat(rate));" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                var totamt = (parseFloat(qty) * parseFloat(mrp));" & vbCrLf & "            }" & vbCrLf & vbCrLf & vbCrLf & "            totamt = parseFloat(totamt).toFixed('")
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 46876, 1004, True)
            writer.Write(AmountOn)
            Me.WriteUTF8ResourceString(writer, 47880, 767, True)
            writer.Write(AmountOn)
            Me.WriteUTF8ResourceString(writer, 48647, 306, True)
            writer.Write(QtyDecimal)
            writer.Write("');" & vbCrLf & "            //      netQty = parseFloat(netQty).toFixed('")
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 48953, 286, True)
            writer.Write(InveDecimal)
            Me.WriteUTF8ResourceString(writer, 49239, 571, True)
            writer.Write(QtyDecimal)
            Me.WriteUTF8ResourceString(writer, 49810, 564, True)
            writer.Write(InveDecimal)
            Me.WriteUTF8ResourceString(writer, 50374, 371, True)
            writer.Write(InveDecimal)
            ' Each pair writes the same decimal setting into both the tested expression and the
            ' returned value of a conditional, so the checked and the displayed figures are
            ' rounded alike.
            writer.Write("')) ? parseFloat(txtmrp).toFixed('")
            writer.Write(InveDecimal)
            Me.WriteUTF8ResourceString(writer, 50745, 302, True)
            writer.Write(InveDecimal)
            writer.Write("')) ? parseFloat(txtpurrate).toFixed('")
            writer.Write(InveDecimal)
            Me.WriteUTF8ResourceString(writer, 51047, 303, True)
            writer.Write(InveDecimal)
            writer.Write("')) ? parseFloat(txtOrgMrp).toFixed('")
            writer.Write(InveDecimal)
            Me.WriteUTF8ResourceString(writer, 51350, 296, True)
            writer.Write(QtyDecimal)
            ' The quantity field follows the same pattern but with QtyDecimal rather than
            ' InveDecimal.
            writer.Write("')) ? parseFloat(txtQty).toFixed('")
            writer.Write(QtyDecimal)
            ' Final slice closes the script; 51646+7991 puts the end of the resource range used by
            ' this method at offset 59637.
            Me.WriteUTF8ResourceString(writer, 51646, 7991, True)
        End Sub

        ''' <summary>
        ''' ASP.NET AJAX controls such as the UpdateProgress built below need a ScriptManager on the
        ''' page; the instance is also stored in the ScriptManager1 field for page code.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        ''' <summary>
        ''' Template body for divLoadMessage: a single literal holding the processing message, added
        ''' to whatever container the template is instantiated into.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal container As Control)
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divNormalMessage"">" & vbCrLf & "                        Processing.. Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' The progress template is a CompiledTemplateBuilder wrapping __BuildControl__control10,
        ''' so the message controls are created only when the UpdateProgress instantiates its
        ''' template, not here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim progress As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        ''' <summary>
        ''' Hidden input whose value posts back with the form; it starts as D and server or client
        ''' code may change it between requests.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidTranstype() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidTranstype = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidTranstype"
            ' Initial value only; on postback the posted value replaces it.
            hidden.Value = "D"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidmodtype() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidmodtype = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidmodtype"
            hidden.Value = "D"
            Return hidden
        End Function

        ''' <summary>
        ''' Starts with no value, unlike the D and N defaults on the other hidden fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidSrcslno() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidSrcslno = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidSrcslno"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidOucStock() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidOucStock = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidOucStock"
            Return hidden
        End Function

        ''' <summary>
        ''' Defaults to N, the same letter the script tests BatchSelection against, though the two
        ''' values are set independently.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidBatchSet() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidBatchSet = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBatchSet"
            hidden.Value = "N"
            Return hidden
        End Function

        ''' <summary>
        ''' Has no initial value here; anything relying on it must have it set before the page
        ''' renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnQtyDecimal = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnQtyDecimal"
            Return hidden
        End Function

        ''' <summary>
        ''' A div rather than a label, holding only the Request # caption as a literal; the
        ''' bedshift_popup_txt1 class pairs it with the bedshift_popup_txt2 input cell built next.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblReqNo() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.lblReqNo = div
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            div.ID = "lblReqNo"
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Request #" & vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Request number entry field; its class marks it Mandatory, and it is nested inside
        ''' Div_Req_Number.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReqNo() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtReqNo = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            input.ID = "txtReqNo"
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 99%;")
            ' Selecting the whole contents on focus lets a typed value replace the existing one
            ' instead of appending to it.
            CType(input, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return input
        End Function

        ''' <summary>
        ''' Wraps txtReqNo between two whitespace literals, keeping the layout spacing and making
        ''' the input the wrapper's only control other than literals.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Req_Number() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div_Req_Number = div
            div.ID = "Div_Req_Number"
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(div, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim reqNoInput As HtmlInputText
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            reqNoInput = Me.__BuildControltxtReqNo()
            parser.AddParsedSubObject(reqNoInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhospname() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.hospname = div
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            div.ID = "hospname"
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Hospital" & vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Hospital selector; its items are not added here, so the list is empty until other code
        ''' fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlddlHospital() As DropDownList
            Dim list As DropDownList = New DropDownList()
            Me.ddlHospital = list
            ' Applied before ID and CssClass are set, so the explicit values below take priority
            ' over any stylesheet skin from the theme.
            list.ApplyStyleSheetSkin(Me)
            list.ID = "ddlHospital"
            ' The chosen-select class matches the chosen stylesheet linked in the head.
            list.CssClass = "chosen-select FocusNxt"
            CType(list, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
            Return list
        End Function

        ''' <summary>
        ''' Holds only ddlHospital between whitespace literals and, unlike the other wrappers, sets
        ''' no bedshift class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivHospital() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divHospital = div
            div.ID = "divHospital"
            CType(div, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim hospitalList As DropDownList
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            hospitalList = Me.__BuildControlddlHospital()
            parser.AddParsedSubObject(hospitalList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' The inline script switches on the id txtOutlet to build its store lookup URL, so this ID
        ''' must stay unchanged.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtOutlet() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtOutlet = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtOutlet"
            CType(input, IAttributeAccessor).SetAttribute("class", "FocusNxt Mandatory")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 100%;box-sizing:border-box;")
            CType(input, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return input
        End Function

        ''' <summary>
        ''' Sits beside txtOutlet in Div1 so a value separate from the visible text can post back
        ''' with the form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidOutlet() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            Me.hidOutlet = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidOutlet"
            Return hidden
        End Function

        ''' <summary>
        ''' Child order is whitespace, txtOutlet, whitespace, hidOutlet, whitespace, so the visible
        ''' text field renders before its hidden companion.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDiv1() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div1 = div
            div.ID = "Div1"
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(div, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim outletInput As HtmlInputText
            Dim outletHidden As HtmlInputHidden
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            outletInput = Me.__BuildControltxtOutlet()
            parser.AddParsedSubObject(outletInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            outletHidden = Me.__BuildControlhidOutlet()
            parser.AddParsedSubObject(outletHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Issued-by entry field marked Mandatory; the wrapper that holds it is named
        ''' Div_Nursing_Station.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtIssuedBy() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtIssuedBy = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' MaxLength only limits typing in the browser to 30 characters; values posted by other
            ' means are not cut by this setting.
            input.MaxLength = 30
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory FocusNxt")
            input.ID = "txtIssuedBy"
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 99%;")
            CType(input, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return input
        End Function

        ''' <summary>
        ''' Wraps txtIssuedBy in the same bedshift_popup_txt2 style and whitespace pattern as
        ''' Div_Req_Number.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Nursing_Station() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div_Nursing_Station = div
            div.ID = "Div_Nursing_Station"
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(div, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim issuedByInput As HtmlInputText
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            issuedByInput = Me.__BuildControltxtIssuedBy()
            parser.AddParsedSubObject(issuedByInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Holds only whitespace; its visible content, if any, comes from its classes or from code
        ''' that changes it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivIssueNo1() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divIssueNo1 = div
            CType(div, IAttributeAccessor).SetAttribute("class", "Legend LGBorder IssueNo")
            div.ID = "divIssueNo1"
            ' With Visible False the div is not rendered at all, not just hidden by CSS, so client
            ' script cannot find it until server code sets Visible to True.
            div.Visible = False
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                " & vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Like divIssueNo1, starts invisible and is left out of the output until server code makes
        ''' it visible, at which point it shows the Cancelled caption.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivCancel() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divCancel = div
            CType(div, IAttributeAccessor).SetAttribute("class", "Legend LGBorder Cancelled")
            div.ID = "divCancel"
            div.Visible = False
            CType(div, IAttributeAccessor).SetAttribute("style", "margin-right: 1%;")
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <b>Cancelled</b>" & vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Fixed at 100px wide with no border; it holds only whitespace, so any date control must
        ''' be placed in it elsewhere.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Issue_Date() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div_Issue_Date = div
            div.ID = "Div_Issue_Date"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100px; border: none;")
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(div, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return div
        End Function

        ''' <summary>
        ''' Manual indent number field limited to 15 characters in the browser; it has no Mandatory
        ''' class, unlike txtReqNo and txtOutlet.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtManIndentNo() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            Me.txtManIndentNo = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.MaxLength = 15
            input.ID = "txtManIndentNo"
            CType(input, IAttributeAccessor).SetAttribute("class", "FocusNxt")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 100%;box-sizing:border-box;")
            CType(input, IAttributeAccessor).SetAttribute("onfocus", "this.select();")
            Return input
        End Function

    End Class

End Namespace
