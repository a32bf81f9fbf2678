<%@ Page Language="VB" MasterPageFile="~/Emr.master" AutoEventWireup="false" CodeFile="StoreToStoreItemIssue.aspx.vb" Inherits="PharmacyStore_StoreToStoreItemIssue" %>

<asp:Content ID="StoreToStoreItemIssue" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <head runat="server">
        <title></title>
        <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
        <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
        <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
        <link href="css/CommonStyles.css" rel="stylesheet" type="text/css" />
       <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <link href="chosen/chosen.css" rel="stylesheet" type="text/css" />
   


        
        <script src="../include/general.js" type="text/javascript"></script>
        <script src="js/plugins/jquery.inputmask.extensions.js" type="text/javascript"></script>
        <script src="chosen/chosen.js" type="text/javascript"></script>

        <script type="text/javascript">

            $(function () {
                $("#Popwindow2").dialog({ autoOpen: false });
                $("#RptBatch_txtfootercnsqty").keypress(function (e) {
                    try {
                        if ($("#RptCopycnt").length > 0) {
                            if (parseInt($("#RptIssue_hidcopycnt").val()) > 1) {
                                if ($(".lblCopyName").html() == "Office Copy") {
                                    Copycnt = (parseInt($("#RptIssue_hidcopycnt").val()) - 1);
                                }
                                else if ($(".lblCopyName").html() == "Ward Copy") {
                                    Copycnt = (parseInt($("#RptIssue_hidcopycnt").val()) - 2);
                                }
                            }
                        }
                        var code = (e.keyCode ? e.keyCode : e.which);
                        if (code == 13) {
                            AddStoreDirectIssueBatch('');
                        }
                    }
                    catch (err) {
                    }
                });

                $("#RptDirectIssue_txtFooterQty").keypress(function (e) {
                    try {
                        if ($("#RptCopycnt").length > 0) {
                            if (parseInt($("#RptIssue_hidcopycnt").val()) > 1) {
                                if ($(".lblCopyName").html() == "Office Copy") {
                                    Copycnt = (parseInt($("#RptIssue_hidcopycnt").val()) - 1);
                                }
                                else if ($(".lblCopyName").html() == "Ward Copy") {
                                    Copycnt = (parseInt($("#RptIssue_hidcopycnt").val()) - 2);
                                }
                            }
                        }
                        var code = (e.keyCode ? e.keyCode : e.which);
                        if (code == 13) {
                            AddStoreDirectIssue('');
                        }
                    }
                    catch (err) {
                    }
                });

                $("#RptDirectIssue_txtFooterQty").blur(function (e) {
                    try {

                        var cout = parseFloat($("#RptDirectIssue_RptDirectIssue_LoopCount").val());

                        if (BatchSelection == 'Y') {
                            var txt = $("[id*='RptDirectIssue_txtFooterQty']");
                            var nextTextBox = $("[id*='RptDirectIssue_ddlBatchNo']");
                            var CurrentIndex = $(txt).closest('tr').index();

                            var nCurVal = $("#RptDirectIssue_txtFooterQty").val();

                            for (var i = 1; i <= Copycnt; i++) {

                            }
                        }
                        var nTotRow = $('#RptDirectIssue tr').length;
                        var sval = "'" + $(txt).val() + "'";
                        var lastQty = '';
                        var CurrRowVal = "'" + $(txt).val() + "'";
                        var Prev = '<td></td>';
                        var Same1 = '';

                        if (AllowExcessQty == 'N') {
                            $.ajax({
                                type: "POST",
                                url: "PharmacyStoreAjaxRequest.aspx",
                                data: "ReqType=NS_Get_ExcessQteLimit",
                                dataType: "html",
                                success: function (Result) {
                                    if (AllowExcessQty == 'N') {
                                        if (Result == 'Y') {
                                            var ExcessQteLimit = $("[id*='RptDirectIssue_hidfooterexcessqty']").val();
                                            var ITN_QTY = $("[id*='RptDirectIssue_hidfooterbatchqty']").val();
                                            ITN_QTY = ITN_QTY.split("Box");

                                            if (parseFloat(ITN_QTY[0]) > 0) {
                                                nExcessQty = ((parseFloat(ITN_QTY[0]) * parseFloat(ExcessQteLimit)) / 100).toFixed('');
                                                var nAvlQty = ((parseFloat(nExcessQty) + parseFloat(ITN_QTY[0]))).toFixed('0');

                                                if (parseFloat(nCurVal) > parseFloat(nAvlQty)) {
                                                    msgbox("Currently  " + sval + "  is Exceeds Excess Qty Limit is:" + parseFloat(ITN_QTY[0]), "w");
                                                    $(txt).val('');
                                                    $("#RptDirectIssue_txtFooterMrpRate").val('');
                                                    $("#RptDirectIssue_txtFooterPurRate").val('');
                                                    $("#RptDirectIssue_txtFooterOrigMrp").val('');
                                                    $("#lblQtyinPack").html('');
                                                    $("#lblQtyinBox").html('');
                                                    for (var i = 1; i <= cout; i++) {

                                                    }

                                                }
                                            }
                                        }
                                    }
                                }
                            });
                        }
                        else {

                            var nAvlQty = (parseFloat($("#RptDirectIssue_hidfooterbalanceqty").val())).toFixed('0');
                            if (parseFloat(nCurVal) > parseFloat(nAvlQty)) {
                                msgbox("Currently  " + sval + "  is Exceeds Excess Qty Limit is:" + parseFloat($("#RptDirectIssue_hidfooterbalanceqty").val()), "w");

                                $("#RptDirectIssue_txtFooterMrpRate").val('');
                                $("#RptDirectIssue_txtFooterPurRate").val('');
                                $("#RptDirectIssue_txtFooterOrigMrp").val('');
                                $("#lblQtyinPack").html('');
                                $("#lblQtyinBox").html('');

                            }
                        }
                }
                    catch (err) {
                    }
                });

                // make copy qty same for next row 
                $("#RptDirectIssue_txtFooterCopyQty").change(function (e) {
                    try {
                        if ($("#RptCopycnt").length > 0) {
                            if (parseFloat($("#RptIssue_hidcopycnt").val()) > 1) {
                                if ($(".lblCopyName").html() == "Office Copy") {
                                    Copycnt = (parseInt($("#RptIssue_hidcopycnt").val()) - 1);
                                }
                                else if ($(".lblCopyName").html() == "Ward Copy") {
                                    Copycnt = (parseInt($("#RptIssue_hidcopycnt").val()) - 2);
                                }
                                for (var i = 0; i < Copycnt; i++) {
                                    var txt = $("[id*='RptDirectIssue_txtFooterCopyQty']").eq(i);
                                    if (!$(txt).is(':read-only')) {
                                        $(txt).val($(this).val());
                                    }
                                }
                            }
                        }
                    }
                    catch (err) {
                    }
                });

                $("#RptBatch_txtfooterFreeQty").change(function (e) {
                    try {
                        var n = parseFloat($(this).val());
                        $(this).val(n);
                    }
                    catch (err) {
                    }
                });

                $("#RptBatch_txtfooterFreeQty").keydown(function (e) {
                    try {
                        var code = (e.keyCode ? e.keyCode : e.which);
                        var sText = $("#RptBatch_txtfooterFreeQty").val();
                        if (code == 13) {
                            AddStoreDirectIssueBatch('');
                        }
                    }
                    catch (err) {
                    }
                });

                ///////////////////////////BSISSUE KEYPRESSS////////////////////////////////////////


                $("#Rptbs_txtfootercnsqty").keydown(function (e) {
                    try {
                        var code = (e.keyCode ? e.keyCode : e.which);

                        if (code == 13) {
                            AddStoreDirectIssueBs('');
                        }
                    }
                    catch (err) {
                    }
                });

                //////////////////////////
                $("#txtOutlet").autocomplete({
                    source: function (request, response) {
                        if ('<%= ViewState("CentralHospital")%>' == "True") {
                            $.ajax({
                                url: "PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word=" + escape(request.term) + "&MhCode=" + $("#ddlHospital").val() + "&St_Code=" + '<%=Session("StoreCounter")%>',


                                dataType: "json",
                                type: "POST",
                                contentType: "application/json; charset=utf-8",
                                dataFilter: function (data) { return data; },
                                success: function (data) {
                                    response($.map(data.d, function (item) {

                                        return {
                                            label: item.stock,
                                            value: item.desc,
                                            code: item.code
                                        }
                                    }))

                                },
                                error: function (XMLHttpRequest, textStatus, errorThrown) {
                                    msgbox(textStatus);
                                }
                            });

                        }
                        else {
                            $.ajax({
                                url: "PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word=" + escape(request.term) + "&MhCode=" + '<%=Session("HoCode")%>' + "&St_Code=" + '<%=Session("StoreCounter")%>',


                                dataType: "json",
                                type: "POST",
                                contentType: "application/json; charset=utf-8",
                                dataFilter: function (data) { return data; },
                                success: function (data) {
                                    response($.map(data.d, function (item) {

                                        return {
                                            label: item.stock,
                                            value: item.desc,
                                            code: item.code
                                        }
                                    }))

                                },
                                error: function (XMLHttpRequest, textStatus, errorThrown) {
                                    msgbox(textStatus);
                                }
                            });
                        }
                    },
                    minLength: 1,
                    change: function (event, ui) {
                        if (ui.item == null) {
                            msgbox('Select from Item List');
                            $("[id*='txtOutlet']").val('');
                            $("[id*='hidOutlet']").val('');
                            $("[id*='txtOutlet']").focus();
                            return false;
                        } else {
                            $('#hidOutlet').val(ui.item.code);
                            var RequestUrl = "PharmacyStoreAjaxRequest.aspx?code=" + escape(ui.item.abc) + "&ReqType=OPL_GetOutletCodeAtCentHosp&outletcode=" + ui.item.code;
                            $.ajax({
                                type: "POST",
                                url: RequestUrl,
                                dataType: "html",
                                success: function (Result) {

                                }
                            });
                        }
                    },
                    focus: function (event, ui) {
                        $("#hidOutlet").val(ui.item.code);
                    }
                });
                //Item Autocomplete list
                $("[id*='RptDirectIssue_txtFooterItemDesc']").live("keypress", function () {

                    $(this).autocomplete({
                        source: function (request, response) {
                            var ReqTypes;
                            var sCurWord;
                            var RequestUrl;
                            sCurWord = $(this.element).val();
                            ReqTypes = $(this.element)[0].id;
                            if ($(this.element).val() == "") {
                                sCurWord = request.term;
                            }
                            switch (ReqTypes) {
                                case 'RptDirectIssue_txtFooterItemDesc':
                                    if ('<%= BatchSelection%>' == 'N') {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=PS_GetMedicineSingleBatchDetails&Word=" + escape(sCurWord.toUpperCase()) + "&stcode=" + '<%=Session("StoreCounter")%>';
                                    }
                                    else {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=INPN_GetPurchaseorderMedicineDetails&Word=" + escape(sCurWord.toUpperCase()) + "&stcode=" + '<%=Session("StoreCounter")%>';
                                    }

                                    break;
                                case 'txtOutlet':
                                    if ('<%= ViewState("CentralHospital")%>' == "True") {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word=" + escape(sCurWord) + "&MhCode=" + $("#ddlHospital").val() + "&St_Code=" + '<%=Session("StoreCounter")%>';
                                    }
                                    else {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word=" + escape(sCurWord) + "&MhCode=" + '<%=Session("HoCode")%>' + "&St_Code=" + '<%=Session("StoreCounter")%>';
                                    }
                                    break;
                            }
                                  
                                
                            $.ajax({
                                type: "POST",
                                url: RequestUrl,
                                dataType: "json",
                                contentType: "application/json; charset=utf-8",
                                dataFilter: function (data) { return data; },
                                success: function (data) {
                                    response($.map(data.d, function (item) {
                                       
                                        return {
                                            desc: item.desc,
                                            code: item.code,
                                            batchdesc: item.batchdesc,
                                            expdate: item.expdate,
                                            rate: item.rate,
                                            mrp: item.mrp,
                                            stock: item.stock,
                                            oldbatch: item.oldbatch,
                                            itm_lprate: item.itm_lprate,
                                            mitm_code: item.mitm_code,
                                            UNIT: item.UNIT,
                                            pcode: item.pcode,
                                            ITN_MRP: item.ITN_MRP,
                                            ITN_VAT: item.ITN_VAT,
                                            ITN_BATCH: item.ITN_BATCH,
                                            ITN_EXPIRATIONDT: item.ITN_EXPIRATIONDT,
                                            ITN_QTY: item.ITN_QTY,
                                            ITN_NO: item.ITN_NO,
                                            IND_STOCKCODE: item.IND_STOCKCODE,
                                            MP_CODE: item.MP_CODE,
                                            ITN_INDENTQTY: item.ITN_INDENTQTY,
                                            ITN_MANINDENTNO: item.ITN_MANINDENTNO,
                                            MITM_RETAILFLG: item.MITM_RETAILFLG,
                                            ITN_DISCOUNT: item.ITN_DISCOUNT,
                                            ITN_LPRATE: item.ITN_LPRATE,
                                            ITN_PACK: item.ITN_PACK,
                                            ITN_STRIP: item.ITN_STRIP,
                                            ITN_ORIGINALMRP: item.ITN_ORIGINALMRP,
                                            ITN_PRDCODE: item.ITN_PRDCODE,
                                            ITN_BOXMRP: item.ITN_BOXMRP,
                                            ITN_STRIPMRP: item.ITN_STRIPMRP,
                                            ITN_ITMMRP: item.ITN_ITMMRP,
                                            SU_CODE: item.SU_CODE,
                                            SU_NAME: item.SU_NAME,
                                            PH_NAME: item.PH_NAME
                                        }
                                    }))
                                },
                                error: function (XMLHttpRequest, textStatus, errorThrown) {
                                    msgbox("Items are not availble");
                                }

                            });
                        },
                        minLength: 2,
                        select: function (event, ui) {
                            var sCurId;
                            var sCurVal;
                            var mitem_code;
                            var itn_lprate = ui.item.ITN_LPRATE;

                            sCurId = $(this)[0].id;
                            if ($(this)[0].id == "RptDirectIssue_txtFooterItemDesc") {
                                if ('<%= BatchSelection%>' == 'N') {
                                    var RequestUrl = "PharmacyStoreAjaxRequest.aspx?code=" + escape(ui.item.code) + "&ReqType=PS_GetSingleBatchItemStockDetails";
                                    $.ajax({
                                        type: "POST",
                                        url: RequestUrl,
                                        dataType: "html",
                                        success: function (Result) {
                                            if (Result == "Y") {
                                            }
                                        }
                                    });
                                }
                                else {

                                }

                                $("[id*='RptDirectIssue_hidfootereditem_Code']").val(ui.item.code);

                                $("[id*='RptDirectIssue_hidfooterexcessqty']").val('');
                                $("[id*='RptDirectIssue_txtFooterMrpRate']").val(ui.item.mrp);
                                $("[id*='RptDirectIssue_txtFooterPurRate']").val(ui.item.rate);

                                $("[id*='RptDirectIssue_txtFooterQty']").val('');
                                $("[id*='RptDirectIssue_txtFooterNetAmt']").val('');
                                $("#RptDirectIssue_hiddenDirectBatchExpiry").val('');

                                $("[id*='RptDirectIssue_hiddirectItemStk']").val(ui.item.stock);
                                $("[id*='RptDirectIssue_hiddirectStockcode']").val('');

                                $("[id*='RptDirectIssue_txtFooterOrigMrp']").val(ui.item.mrp);

                                $("[id*='RptDirectIssue_hidfootersucode']").val(ui.item.SU_CODE);


                                $("#lblQtyinItemCopy").html("(Box QTy:" + parseFloat(ui.item.ITN_QTY).toFixed('<%=QtyDecimal%>') + "Box" + parseFloat(ui.item.ITN_PACK).toFixed('<%=QtyDecimal%>') + ")")
                                $("#lblQtyinPack").html(parseFloat(ui.item.ITN_STRIP).toFixed('<%=QtyDecimal%>'));
                                $("#lblQtyinBox").html(parseFloat(ui.item.ITN_PACK).toFixed('<%=QtyDecimal%>'));
                                $("[id*='RptDirectIssue_txtFooterCopyQty']").val("1");
                            }
                            else if ($(this)[0].id == "RptDirectIssue_txtFooterQty") {
                                sCurVal = $("[id*='RptDirectIssue_txtFooterQty']").val();

                                $("#lblQtyinBox").html(parseFloat($(tr).attr('data-itnbox')).toFixed('<%=QtyDecimal%>'))

                            }

                        },
                        focus: function (event, ui) {
                            var sCurId;
                            var sCurVal;
                            var mitem_code;

                            $("#RptDirectIssue_hidfooterbatchqty").val(ui.item.ITN_QTY + "Box" + ui.item.ITN_PACK);
                            $("#RptDirectIssue_txtFooterCopyQty").val(ui.item.ITN_QTY);
                        }

                    }).data("uiAutocomplete")._renderItem = function (ul, item) {

                        var retval = "<a style='font-Size:12px;font-Family:Calibri;'><table width='100%' border='0'; padding: 2px;'> th style='Width:80%;text-align:left;'>Items </th><th style='width:20%'>Stock</th><th style='width:20%'>Purchase Rate</th>" +
                          "<tbody><tr><td style='text-align:center'></td></tr>" +
                          "<tr><td style='Width:80%;text-align:left;'>" + item.desc + "</td>" +
                          "<td style='text-align:right;width:20%'>" + parseFloat(item.stock) + "</td>" +
                          "<td style='padding:0px 0px 0px 22px; text-align:right;width:20%'>" + parseFloat(item.rate).toFixed('<%=InveDecimal%>') + "</td>" +
                          "</tr></tbody></table></a>";
                        if (item.desc != null) {
                            return $("<li>").append(retval).appendTo(ul);
                        }

                    };
                });

                $("[id*='RptDirectIssue_ddlBatchNo']").live('change', function () {

                    var tr = $(this).closest('tr');
                    var ITN_AMOUNT = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnamount');
                    var ITN_BOXMRP = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnboxmrp');
                    var ITN_VAT = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnvat');
                    var ITN_STRIP = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnstrip');
                    var ITN_PACK = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnbox');
                    var ITN_MANAMT = $(this).closest('tr').find("td[id*='tdNetAmt']").attr('data-itnamount');

                    var ITN_BOX = $(this).closest('tr').find("td[id*='tdNetAmt'] span").html();

                    var curBatchVal = $(this).closest('tr').find("td[id*='tdQty'] select").attr('data-itndesc');
                    var cout = parseFloat($("#RptDirectIssue_RptDirectIssue_LoopCount").val());
                    var batchSame1 = curBatchVal;

                    for (var i = 1; i <= cout; i++) {
                        var tr = $(this).closest('tr');
                        var batchPrev = $("#RptDirectIssue_RptDirectIssue_ddlBatchNo_" + i + "").attr('data-itndesc');

                        if (batchPrev == batchSame1 && cout >= 2) {
                            var curRowVal = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnqty');
                            var prevRowqty = $("#RptDirectIssue_RptDirectIssue_txtRowQty_" + i + "").attr('data-itnqty');
                            if (batchPrev == batchSame1 && curRowVal == prevRowqty) {
                                $("#RptDirectIssue_RptDirectIssue_ddlBatchNo_" + i + "").attr('data-itndesc');
                                if (curBatchVal == batchPrev) {
                                    msgbox("Currently  " + batchSame1 + "  is allocated In Previous Row");
                                    $("#RptDirectIssue_RptDirectIssue_ddlBatchNo_" + (i + 1) + "").val('0');
                                    $("#RptDirectIssue_txtFooterQty").val('');
                                    return false;
                                }
                            }

                        }
                    }
                    var batch = $("#RptDirectIssue_RptDirectIssue_ddlBatchNo_" + i + "").val();
                    var txtQty = $("[id*='RptDirectIssue_txtFooterQty']").val();
                    var ddlQty = $("#RptDirectIssue_RptDirectIssue_ddlBatchNo_" + i + "").attr('data-itnamount');
                    var amt = (parseFloat(ITN_AMOUNT) / parseFloat(ITN_PACK)) * parseFloat(ITN_BOX);



                    var sCurId;
                    var sCurVal;
                    var mitem_code;
                    var itn_lprate;
                    var ihs_uom;


                    var MRP = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnboxmrp');
                    var ITN_MRP = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnitmmrp');

                    var QTY = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnqty');
                    itn_lprate = (parseFloat(sCurVal) / parseFloat(QTY)).toFixed('<%=InveDecimal%>');
                    var mrp = (parseFloat(sCurVal) / parseFloat(QTY)).toFixed('<%=InveDecimal%>');

                    ITN_MRP = (parseFloat(sCurVal) / parseFloat(QTY)).toFixed('<%=InveDecimal%>');

                    var txt = $(this).closest('tr').find("td[id*='tdNetAmt'] span").html();
                    var itnboxamt = $(txt).attr('data-itnamount');

                    var hidfootbs = $(this)[0].value;
                    var substr = hidfootbs.split(",")

                    $("[id*='RptDirectIssue_hidfooterbatchqty']").val(parseFloat(ITN_QTY).toFixed('<%=QtyDecimal%>') + "Box" + parseFloat(ITN_PACK).toFixed('<%=QtyDecimal%>'))
                    $("#lblQtyinPack").html(parseFloat(ITN_STRIP).toFixed('<%=QtyDecimal%>'));
                    $("#lblQtyinBox").html(parseFloat(ITN_PACK).toFixed('<%=QtyDecimal%>'));
                    $("[id*='lblQtyinBox']").html(parseFloat($(tr).attr('data-itnbox')).toFixed('<%=QtyDecimal%>'))

                    var qty = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnqty');

                    var rate = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnrate');
                    var mrp = $(this).closest('tr').find("td[id*='tdQty'] input").attr('data-itnmrp');
                    if ('<%=AmountOn%>' == 'P') {
                        var totamt = (parseFloat(qty) * parseFloat(rate));
                    }
                    else {
                        var totamt = (parseFloat(qty) * parseFloat(mrp));
                    }


                    totamt = parseFloat(totamt).toFixed('<%=QtyDecimal%>');
                    var netAmt = parseFloat(totamt) - parseFloat('<%=AmountOn%>' == 'P' ? 0 : discount);
                    netAmt = parseFloat(totamt).toFixed('<%=AmountOn%>' == 'P' ? '<%=InveDecimal%>' : '2');

                    var mrpval = (parseFloat(ITN_BOX) * parseFloat(ITN_MRP)).toFixed('<%=InveDecimal%>');
                    var amt = (parseFloat(ITN_AMOUNT) / parseFloat(ITN_PACK)) * parseFloat(ITN_BOX);

                    var BatchSame = txt.split(',');

                    $("[id*='lblQtyinBox']").html(parseFloat($(tr).attr('data-itnbox')).toFixed('<%=QtyDecimal%>'))


                });



                $("[id*='RptDirectIssue_txtFooterQty']").change(function () {

                    var tr = $(this).closest('tr');


                    var curBatchVal = $("[id*='RptDirectIssue_txtFooterQty']").val();

                    var cout = parseFloat($("#RptDirectIssue_RptDirectIssue_LoopCount").val());
                    var batchSame1 = curBatchVal;

                    for (var i = 1; i <= cout; i++) {
                        var tr = $(this).closest('tr');

                    }


                    $("[id*='RptDirectIssue_txt_calcQty']").val('1');

                    $("#lblQtyinBox").html(parseFloat($(tr).attr('data-itnbox')).toFixed('<%=QtyDecimal%>'))

                });
            


            //bs newly added
                //Item Autocomplete list
                $("[id*='Rptbs_hidfootereditem_Code']").live("keypress", function () {

                    $(this).autocomplete({
                        source: function (request, response) {
                            var ReqTypes;
                            var sCurWord;
                            var RequestUrl;
                            sCurWord = $(this.element).val();
                            ReqTypes = $(this.element)[0].id;
                            if ($(this.element).val() == "") {
                                sCurWord = request.term;
                            }
                            switch (ReqTypes) {
                                case 'Rptbs_hidfootereditem_Code':
                                    if ('<%= BatchSelection%>' == 'N') {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=PS_GetMedicineSingleBatchDetails&Word=" + escape(sCurWord.toUpperCase()) + "&stcode=" + '<%=Session("StoreCounter")%>';
                                    }
                                    else {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=INPN_GetPurchaseorderMedicineDetails&Word=" + escape(sCurWord.toUpperCase()) + "&stcode=" + '<%=Session("StoreCounter")%>';
                                    }

                                    break;
                                case 'txtOutlet':
                                    if ('<%= ViewState("CentralHospital")%>' == "True") {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word=" + escape(sCurWord) + "&MhCode=" + $("#ddlHospital").val() + "&St_Code=" + '<%=Session("StoreCounter")%>';
                                    }
                                    else {
                                        RequestUrl = "PharmacyStoreAjaxRequest.aspx?ReqType=ST_GetStores&Word=" + escape(sCurWord) + "&MhCode=" + '<%=Session("HoCode")%>' + "&St_Code=" + '<%=Session("StoreCounter")%>';
                                    }
                                    break;
                            }


                            $.ajax({
                                type: "POST",
                                url: RequestUrl,
                                dataType: "json",
                                contentType: "application/json; charset=utf-8",
                                dataFilter: function (data) { return data; },
                                success: function (data) {
                                    response($.map(data.d, function (item) {
                                        return {
                                            desc: item.desc,
                                            code: item.code,
                                            batchdesc: item.batchdesc,
                                            expdate: item.expdate,
                                            rate: item.rate,
                                            mrp: item.mrp,
                                            stock: item.stock,
                                            oldbatch: item.oldbatch,
                                            itm_lprate: item.itm_lprate,
                                            mitm_code: item.mitm_code,
                                            UNIT: item.UNIT,
                                            pcode: item.pcode,
                                            ITN_MRP: item.ITN_MRP,
                                            ITN_VAT: item.ITN_VAT,
                                            ITN_BATCH: item.ITN_BATCH,
                                            ITN_EXPIRATIONDT: item.ITN_EXPIRATIONDT,
                                            ITN_QTY: item.ITN_QTY,
                                            ITN_NO: item.ITN_NO,
                                            IND_STOCKCODE: item.IND_STOCKCODE,
                                            MP_CODE: item.MP_CODE,
                                            ITN_INDENTQTY: item.ITN_INDENTQTY,
                                            ITN_MANINDENTNO: item.ITN_MANINDENTNO,
                                            MITM_RETAILFLG: item.MITM_RETAILFLG,
                                            ITN_DISCOUNT: item.ITN_DISCOUNT,
                                            ITN_LPRATE: item.ITN_LPRATE,
                                            ITN_PACK: item.ITN_PACK,
                                            ITN_STRIP: item.ITN_STRIP,
                                            ITN_ORIGINALMRP: item.ITN_ORIGINALMRP,
                                            ITN_PRDCODE: item.ITN_PRDCODE,
                                            ITN_BOXMRP: item.ITN_BOXMRP,
                                            ITN_STRIPMRP: item.ITN_STRIPMRP,
                                            ITN_ITMMRP: item.ITN_ITMMRP,
                                            SU_CODE: item.SU_CODE,
                                            SU_NAME: item.SU_NAME,
                                            PH_NAME: item.PH_NAME
                                        }
                                    }))
                                },
                                error: function (XMLHttpRequest, textStatus, errorThrown) {
                                    msgbox("Items are not availble");
                                }

                            });
                        },
                        minLength: 2,
                        select: function (event, ui) {
                            var sCurId;
                            var sCurVal;
                            var mitem_code;
                            var itn_lprate = ui.item.ITN_LPRATE;

                            sCurId = $(this)[0].id;
                            if ($(this)[0].id == "Rptbs_hidfootereditem_Code") {

                                if ('<%= BatchSelection%>' == 'N') {
                                    var RequestUrl = "PharmacyStoreAjaxRequest.aspx?code=" + escape(ui.item.code) + "&ReqType=PS_GetSingleBatchItemStockDetails";
                                    $.ajax({
                                        type: "POST",
                                        url: RequestUrl,
                                        dataType: "html",
                                        success: function (Result) {
                                            if (Result == "Y") {
                                            }
                                        }
                                    });
                                }
                                else {

                                }


                                $("[id*='RptDirectIssue_txtFooterQty']").val('');
                                $("[id*='Rptbs_hidfooterbatchqty']").val(ITN_QTY + "Box" + ITN_PACK);
                                $("[id*='Rptbs_txtfootercnsqty']").val(ui.item.ITN_QTY);
                                $("#lblQtyinPack").html(parseFloat(ui.item.ITN_STRIP).toFixed('<%=QtyDecimal%>'));
                                $("#lblQtyinBox").html(parseFloat(ui.item.ITN_PACK).toFixed('<%=QtyDecimal%>'));


                            }
                            else if ($(this)[0].id == "Rptbs_txtFooterQty") {

                            }
                        },
                        focus: function (event, ui) {
                        }

                    }).data("uiAutocomplete")._renderItem = function (ul, item) {

                        var retval = "<a style='font-Size:12px;font-Family:Calibri;'><table width='100%' border='0'; padding: 2px;'> th style='Width:80%;text-align:left;'>Items </th><th style='width:20%'>Stock</th><th style='width:20%'>Purchase Rate</th>" +
                          "<tbody><tr><td style='text-align:center'></td></tr>" +
                          "<tr><td style='Width:80%;text-align:left;'>" + item.desc + "</td>" +
                          "<td style='text-align:right;width:20%'>" + parseFloat(item.stock) + "</td>" +
                          "<td style='padding:0px 0px 0px 22px; text-align:right;width:20%'>" + parseFloat(item.rate).toFixed('<%=InveDecimal%>') + "</td>" +
                          "</tr></tbody></table></a>";
                        if (item.desc != null) {
                            return $("<li>").append(retval).appendTo(ul);
                        }

                    };
                });
            });
            ////////////////End///////////////////////////////
        </script>
    </head>
    <script type="text/javascript">
        
    </script>
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <asp:UpdateProgress runat="server" ID="divLoadMessage" DisplayAfter="0">
        <ProgressTemplate>
            <div class="divNormalMessage">
                Processing.. Please Wait...
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <div class="divWardPopupClass" style="float: left; width: 100%; margin-top: 2px;
        margin-bottom: 2px;">
        <input type="hidden" id="hidTranstype" runat="server" value="D" />
        <input type="hidden" id="hidmodtype" runat="server" value="D" />
        <input type="hidden" id="hidSrcslno" runat="server" />
        <input type="hidden" id="hidOucStock" runat="server" />
        <input type="hidden" id="hidBatchSet" runat="server" value="N" />
        <input type="hidden" id="hdnQtyDecimal" runat="server" />
        <div class="bedshift_popup_txt1" id="lblReqNo" runat="server">
            Request #
        </div>
        <div class="bedshift_popup_txt2" id="Div_Req_Number" runat="server" style="border: none;">
            <input type="text" id="txtReqNo" class="Mandatory" runat="server" style="width: 99%;"
                onfocus="this.select();" />
        </div>
        <div class="bedshift_popup_txt1" id="hospname" runat="server">
            Hospital
        </div>
        <div id="divHospital" runat="server" style="border: none;">
            <asp:DropDownList runat="server" ID="ddlHospital" CssClass="chosen-select FocusNxt"
                Style="width: 100%;">
            </asp:DropDownList>
        </div>
        <div id="Div1" runat="server" class="bedshift_popup_txt2" style="border: none;">
            <input type="text" id="txtOutlet" class="FocusNxt Mandatory" runat="server" style="width: 100%;box-sizing:border-box;"
                onfocus="this.select();" />
            <input type="hidden" id="hidOutlet" runat="server" />
        </div>
        <div id="Div_Nursing_Station" runat="server" class="bedshift_popup_txt2" style="border: none;">
            <input type="text" id="txtIssuedBy" class="Mandatory FocusNxt" runat="server" style="width: 99%;"
                onfocus="this.select();" maxlength="30" />
        </div>
        <div class="Legend LGBorder IssueNo" id="divIssueNo1" runat="server" visible="false">
            
        </div>
        <div class="Legend LGBorder Cancelled" id="divCancel" runat="server" visible="false"
            style="margin-right: 1%;">
            <b>Cancelled</b>
        </div>
        <div id="Div_Issue_Date" runat="server" style="width: 100px; border: none;" class="bedshift_popup_txt2">
            </div>
        
       
        <div class="bedshift_popup_txt2" style="border: none;">
            <input type="text" id="txtManIndentNo" class="FocusNxt" runat="server" style="width: 100%;box-sizing:border-box;"
                onfocus="this.select();" maxlength="15" />
        </div>
        <asp:HiddenField ID="hidtentativenxtdate" runat="server" ClientIDMode="Static" />
            <div style="width:15%;float:left"><div id="divIssuePaefrom" runat="server" style="width: 130px;padding-top:3px; border: none;" class="bedshift_popup_txt2">
             <lable class="Td1" id="lblPatfrom" runat="server" clientidmode="Static" >Pae from:</lable><div id="divpae" runat="server" style="float:right;width:58%">
                    <asp:DropDownList ID="ddlpaefrom" runat="server" 
                         Style="font-size:11px; height:22px; font-weight:bold;text-align-last: center;">
                    <asp:ListItem Value="All">All</asp:ListItem>
                    <asp:ListItem Value="IP">IP</asp:ListItem>
                    <asp:ListItem Value="OP">OP</asp:ListItem>
                    </asp:DropDownList>
              </div>  
            </div></div>
    </div>
    <div>
        <asp:UpdateProgress runat="server" ID="UpdateProgress1" DisplayAfter="0">
            <ProgressTemplate>
                <div class="divLoading">
                </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
    </div>
</asp:Content>
