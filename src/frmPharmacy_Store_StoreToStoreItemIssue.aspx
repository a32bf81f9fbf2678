<%@ Page Title="Inter Store Item Issue" Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" CodeFile="frmPharmacy_Store_StoreToStoreItemIssue.aspx.vb" Inherits="PharmacyStore_StoreToStoreItemIssue" %>

<asp:Content ID="Content1" ContentPlaceHolderID="cph_Master" runat="server">
    <input id="hidResult" type="hidden" value="" runat="server" />
    <input id="hidWindowStatus" type="hidden" value="" runat="server" />
    <table style="width: 100%;">
        <tr>
            <td>
                <div id="InformationNotesalesorders1" class="block">
                    <div style="width: 100%;">
                        <div class="blocktitle">Information</div>
                        <div>
                            <p>
                                This screen is used to issue items to other Clinics/Departments stores.
                            </p>
                        </div>
                        <div class="blocknext">&nbsp;</div>
                    </div>
                </div>
            </td>
        </tr>
        <tr>
            <td>
                <div id="divSearch" class="block">

                    <div class="blocktitle">Inter Pharmacy Store Item Issue</div>
                    <div class="blockcontent" style="padding-left: 10px;">
                        <table style="width: 100%;">
                            <tr>
                                <td style="width: 100%;">
                                    <table style="width: 100%">
                                        <tr>
                                            <td style="width: 8%;">Branch :</td>
                                            <td style="width: 12%">
                                                <asp:DropDownList ID="ddlBranch" runat="server" Width="100%" Enabled="false">
                                                </asp:DropDownList>
                                            </td>
                                            <td style="width: 5%;text-align:center">&nbsp;</td>
                                            <td style="width: 12%;">
                                                <table style="width: 100%;">
                                                    <tr>
                                                        <td style="width: 5%"></td>
                                                    </tr>
                                                </table>
                                            </td>
                                            <td style="width: 8%;text-align:right">Issue No :</td>
                                            <td style="width: 18%;text-align:left;padding-left:5px">
                                                <asp:Label ID="lblIssueNo" runat="server" ForeColor="Red"></asp:Label>
                                            </td>
                                            <td style="width: 6%; text-align: right;">From Dept :</td>
                                            <td style="width: 20%;">
                                                <asp:DropDownList ID="ddlFrmPharmacyStore" runat="server" Width="100%">
                                                </asp:DropDownList>
                                            </td>
                                            <td style="width: 6%;"></td>
                                            <td style="width: 12%;"></td>
                                        </tr>
                                        <tr>
                                            <td style="width: 8%; text-align:right;padding-right:5px;">Issue Date :</td>
                                            <td style="width: 12%;">
                                                <input type="text" id="txtIssueDate" runat="server" class="date" readonly="readonly" style="width: 90%;" onfocus="return txtIssueDate_onfocus()" />
                                            </td>
                                            <td style="width: 5%;text-align:center;font-size: small;">&nbsp;</td>
                                            <td style="width: 12%;text-align:right;padding-right:5px;">
                                                <b>To</b> &nbsp;
                                            </td>                                       
                                            <td style="width: 8%; text-align: right;">Pharmacy Store :</td>
                                            <td style="width: 18%;">
                                                <asp:DropDownList ID="ddlToPharmacyStore" runat="server" Width="100%" onchange="return ToStocktype('1')">
                                                </asp:DropDownList>
                                            </td>
                                            <td style="text-align:right;padding-right:5px;">Pharmacy Sale/GP:</td>
                                            <td style="width: 20%;">
                                                <asp:DropDownList ID="ddlToPhar" runat="server" Width="100%" onchange="return ToStocktype('2')">
                                                    <asp:ListItem Value="SALE">SALE</asp:ListItem>
                                                    <asp:ListItem Value="OP">OP</asp:ListItem>
                                                    <asp:ListItem Value="IP">IP</asp:ListItem>
                                                    <asp:ListItem Value="STORE">STORE</asp:ListItem>
                                                    <asp:ListItem Value="OTC">OTC</asp:ListItem>
                                                    <asp:ListItem Value="CLINIC">CLINIC</asp:ListItem>
                                                </asp:DropDownList>
                                            </td>
                                            <td style="width: 6%;text-align:right;padding-right:5px">Stock Type :</td>
                                            <td style="width: 12%;">
                                                <asp:DropDownList ID="ddlToStock" runat="server" Width="100%" onchange="return GetLots1();">
                                                    <asp:ListItem Value="1">GOOD</asp:ListItem>
                                                    <asp:ListItem Value="2">DAMAGE</asp:ListItem>
                                                </asp:DropDownList>
                                                <asp:DropDownList ID="ddlToDamageStockType" runat="server" Width="100%" Enabled="false">
                                                </asp:DropDownList>
                                            </td>
                                        </tr>
                                        <tr>
                                            <td style="width: 8%;text-align:right;padding-right:5px;">Tolbr Doc No :</td>
                                            <td style="width: 12%;">
                                                <asp:TextBox ID="txsrcno" Width="90%" runat="server" onkeypress="return Validate_btnKey(event);" Text="Auto"></asp:TextBox>
                                            </td>
                                            <td style="width: 5%;text-align:center">
                                            <td style="width: 12%">
                                            </td>
                                            <td style="width: 8%;text-align:right;padding-right:5px;">Status :</td>
                                            <td style="width: 18%;">
                                                <asp:DropDownList ID="ddlStatus" Width="50%" runat="server" Enabled="false">
                                                    <asp:ListItem Value="1">OPEN</asp:ListItem>
                                                </asp:DropDownList>
                                            </td>
                                            <td style="width: 6%; text-align: right;">&nbsp;</td>
                                            <td style="width: 20%;">
                                                <table><tr><td style="width:150px"><asp:CheckBox ID="chkDirectIssue" runat="server"  Text="Direct Issue" /></td></tr></table>
                                            </td>
                                            <td style="width: 6%;"></td>
                                            <td style="width: 12%;"></td>
                                        </tr>
                                    </table>
                                </td>
                            </tr>
                        </table>
                    </div>
                    <div class="blocknext">&nbsp;</div>
                </div>
            </td>
        </tr>

        <tr>
            <td style="text-align: center">
                <div class="block" style="align-content: center; width: 100%;">
                     <div class="blocktitle">Item Code Search</div>
                    <div class="blockcontent">
                        <table style="width: 100%">
                            <tr>
                                <td style="width: 3%; text-align: right;">
                                    <b>Item :</b>
                                </td>                                
                                <td style="width: 5%"> 
                                    <asp:TextBox ID="txtItemCode" runat="server" Width="100%" onkeyup="CallAutoCompletePopup();"></asp:TextBox>
                                    <asp:DropDownList ID="ddlItems" style="display:none;"  runat="server" Width="100%"></asp:DropDownList>
                                </td>
                                <td style="width: 2%;">&nbsp;
                                </td>
                                <td style="width: 5%;">
                                    <asp:CheckBox ID="chkIsActive" Checked="true" Text="Active" runat="server" />
                                </td>                               
                                <td style="width: 2%; text-align: center">&nbsp;
                                </td>
                                <td style="width: 5%">
                                    <input type="button" id="btnSearchItem" value="Search" class="btnstyle" onclick="return btnSearchItem_onclick()" />
                                </td>
                                <td style="width: 2%; text-align: center">&nbsp;
                                </td>
                            </tr>
                        </table>
                        <div class="blocknext">&nbsp;</div>
                    </div>                    
                </div>
            </td>
        </tr>
        <tr><td style="padding-left:4px;"><div id="divItemsList" style="overflow: auto; max-height: 200px; border: 1px solid #CCC; width: 100%;display:none;"></div></td></tr>
        <tr>
            <td>
                <div class="block" style="width: 100%;">
                    <div style="width: 100%">
                        <div class="blocktitle">List Of Existing Batch Details</div>
                        <div>
                            <table style="width: 100%;">
                                <tr>
                                    <td style="padding-left: 5px; overflow: auto; max-height: 500px; border: 1px solid #CCC; width: 100%;"
                                        id="divBatch">
                                        <asp:Repeater ID="RptItemDetails" runat="server">
                                            <HeaderTemplate>
                                                <table style="width: 100%" class="ItemClass" id=" ">
                                                    <tr bgcolor="#dce4f9" style="font-weight: bold; font-size: 11px;">
                                                        <td style="width: 1%;"><b>#</b></td>
                                                        <td style="width: 25%;">Item Description</td>
                                                        <td style="width: 10%;">Search Batch
                                                        </td>
                                                        <td style="width: 10%;" align="right" class="gridItemBatchDT">
                                                            <b>Batch No</b>
                                                        </td>
                                                        <td style="width: 10%;" align="right" class="gridItemBatchDT">
                                                            <b>MRP</b>
                                                        </td>
                                                        <td style="width: 6%;" align="right" class="gridItemBatchDT">
                                                            <b>Available Qty</b>
                                                        </td>
                                                        <td style="width: 6%;" align="right" class="gridItemBatchDT">
                                                            <b>Requested Qty</b>
                                                        </td>
                                                        <td style="width: 6%;" align="right" class="gridItemBatchDT">
                                                            <b>Qty Packs</b>
                                                        </td>
                                                        <td style="width: 1%;" align="right" class="gridItemBatchDT">
                                                        </td>
                                                        <td style="width: 5%; text-align: right;" class="gridItemBatchDT">
                                                            <b>Addl Qty 1</b>
                                                        </td>
                                                        <td style="width: 1%; text-align: right;" class="gridItemBatchDT">&nbsp;
                                                        </td>
                                                         <td style="width: 5%; text-align: right;" class="gridItemBatchDT">
                                                            <b>Addl Qty 2</b>
                                                        </td>
                                                         <td style="width: 1%; text-align: right;" class="gridItemBatchDT">&nbsp;
                                                        </td>
                                                         <td style="width: 5%; text-align: right;" class="gridItemBatchDT">
                                                            <b>Addl Qty 3</b>
                                                        </td>
                                                         <td style="width: 1%; text-align: right;" class="gridItemBatchDT">&nbsp;
                                                        </td>
                                                         <td style="width: 5%; text-align: right;" class="gridItemBatchDT">
                                                            <b>Addl Qty 4</b>
                                                        </td>
                                                        <td style="width: 4%; text-align: right;" class="gridItemBatchDT">&nbsp;
                                                        </td>
                                                        <td style="width: 5%;text-align:center;" class="gridItemBatchDT">Add Items
                                                        </td>
                                                    </tr>
                                                </table>
                                            </HeaderTemplate>
                                            <ItemTemplate>
                                                <tr bgcolor="#f0efef" class="ItemClass">
                                                    <td style="width: 1%">
                                                        <%# Container.ItemIndex + 1 %>
                                                    </td>
                                                    <td style="width: 25%;">
                                                        <%# Container.DataItem("ITC_DESC")%>
                                                        <input type="hidden" id="hidOriginalMrp" class="hidOriginalMrp" runat="server" value='<%# Container.DataItem("ITN_ORIGINALMRP")%>' />
                                                         <input type="hidden" id="hidTaxCode" runat="server" value='<%# Container.DataItem("TX_CODE")%>' />
                                                         <input type="hidden" id="hidBoxQty" runat="server" value='<%# Container.DataItem("ITN_PACK")%>' />
                                                        <input type="hidden" id="hidBarCode" runat="server" value='<%# Container.DataItem("PDN_BARCODE")%>' />
                                                        <input type="hidden" id="hidManBarCode" runat="server" value='<%# Container.DataItem("ITC_MANUBARCODE")%>' />
                                                         <input type="hidden" id="hidItCode" runat="server" value='<%# Container.DataItem("IT_CODE")%>' />
                                                         <input type="hidden" id="hiditcDesc" runat="server" value='<%# Container.DataItem("ITC_DESC")%>' />
                                                        <input type="hidden" id="hidrakdesc" runat="server" value='<%# Container.DataItem("RKC_DESC")%>' />
                                                        <input type="hidden" id="hidBatchAdded" runat="server" value='<%# Container.DataItem("BatchAdded")%>' />
                                                        <input type="hidden" id="hidSrNo" runat="server" value='<%# Container.DataItem("SRC_SLNO")%>' />
                                                    </td>
                                                    <td style="width: 10%;">
                                                        <%# Container.DataItem("ITC_BATCH")%>
                                                    </td>
                                                     <td style="width: 10%;">
                                                      <input type="hidden" id="hiditemitcode" runat="server" value='<%# Container.DataItem("IT_CODE") %>' />
                                                         <input type="hidden" id="hiditemitcdesc" runat="server" value='<%# Container.DataItem("ITC_DESC")%>' />                                                
                                                         <input type="hidden" id="hiditembatchno" runat="server" value='<%# Container.DataItem("ITC_BATCH")%>' />
                                                        <asp:TextBox Width="60px" Text='<%#: Eval("ITN_STOCK_MRP") %>' CssClass="TEXTCLASS" onkeyup=" return validnumber(this);"
                                                            ID="txttostockmrp" runat="server"></asp:TextBox>
                                                    </td>
                                                    <td style="width: 10%; text-align: right;">
                                                        <asp:TextBox ID="lblstockqty" Text='<%#: Eval("ITN_STOCK_QTY") %>' Width="40px"
                                                            CssClass="TEXTCLASS" onkeypress="return false;" runat="server"></asp:TextBox>
                                                    </td>
                                                    <td style="width: 10%; text-align: right;">
                                                        <asp:TextBox ID="txttoStockQty" runat="server" Width="40px" CssClass="TEXTCLASS" onkeypress="return IsNumeric(event);"
                                                            onkeyup="Toqtyvalid(this);" MaxLength="6" ></asp:TextBox>
                                                    </td>
                                                     <td style="width: 10%; text-align: right;">
                                                        <asp:TextBox Text='<%#: Eval("ITN_PACK") %>' Width="40px" CssClass="TEXTCLASS" onkeyup=" return validnumber(this);"
                                                            ID="txtQtyPacks" runat="server" onkeypress="return false;"></asp:TextBox>
                                                    </td>
                                                    <td style="width: 1%; text-align: right;">&nbsp;
                                                    </td>
                                                    <td style="width: 2%; text-align: right;">
                                                        <input type="text" id="txtadd1" class="TEXTCLASS" style="width: 40px;" onkeyup="AddQuantity('1');" onkeypress="return validnumber(event)" />
                                                    </td>
                                                    <td style="width: 1%; text-align: right;">&nbsp;
                                                    </td>
                                                     <td style="width: 2%; text-align: right;">
                                                        <input type="text" id="txtadd2" class="TEXTCLASS" style="width: 40px;" onkeyup="AddQuantity('2');" onkeypress="return validnumber(event)" />
                                                    </td>
                                                    <td style="width: 1%; text-align: right;">&nbsp;
                                                    </td>
                                                     <td style="width: 2%; text-align: right;">
                                                        <input type="text" id="txtadd3" class="TEXTCLASS" style="width: 40px;" onkeyup="AddQuantity('3');" onkeypress="return validnumber(event)" />
                                                    </td>
                                                    <td style="width: 1%; text-align: right;">&nbsp;
                                                    </td>
                                                     <td style="width: 2%; text-align: right;">
                                                        <input type="text" id="txtadd4" class="TEXTCLASS" style="width: 40px;" onkeyup="AddQuantity('4');" onkeypress="return validnumber(event)" />
                                                    </td>
                                                    <td style="width: 3%; text-align: right;">
                                                    </td>
                                                    <td style="width: 4%; text-align: right;">
                                                        <asp:TextBox onkeypress="return false;" ID="txtAddedQty" CssClass="TEXTCLASS" Width="40px"
                                                            runat="server"></asp:TextBox>
                                                    </td>
                                                   
                                                </tr>
                                            </ItemTemplate>
                                            <FooterTemplate>
                                                </table>
                    </FooterTemplate>
                </asp:Repeater>
                                    </td>
                                </tr>
                </table>
                        </div>
                <div class="blocknext">&nbsp;</div>
            </div>
            </div>
                </td>                        
            </tr>
    </table>
    <input type="button" id="btn_Close" value="Close" onclick="return btn_Close_onclick()" style="display: none" />
    <!-- Modal popup block Back Voucher Search-->
    <asp:Button ID="Button7" Style="display: none" runat="server" Text=" Button" />
    <cc1:ModalPopupExtender ID="modalBatches" runat="server" PopupControlID="Panel22" TargetControlID="Button7"
        CancelControlID="btn_Close" BackgroundCssClass="modalBackground">
    </cc1:ModalPopupExtender>
    <asp:Panel ID="Panel22" runat="server" Style="display: none">
        <div class="blocktitle">Item Batch Details</div>
        <div width="100%" style="background-color: #FFFFFF; height: 500px; overflow: auto">
            <center>
                <div id="div_BatchDetails">
                </div>
            </center>
        </div>
    </asp:Panel>
    
     <table style="width:100%;display:none;">
        <tr>
            <td style="width:8%;"></td>
            <td style="width:12%;">


                <input type="checkbox" id="chkRackSearch" runat="server" onclick="return RackSearch_OnClick()" />
                <label for="chkRackSearch">Rack</label>
                &nbsp;
                 <asp:Button ID="btn2" Style="display: none" runat="server" Text="Button" />
                <cc1:ModalPopupExtender ID="ModalRackSearch" runat="server" PopupControlID="RackPanel"
                    TargetControlID="btn2" CancelControlID="btn" BackgroundCssClass="modalBackground">
                </cc1:ModalPopupExtender>
            </td>
            <td style="width:8%;">Aisle<sup style="color: red">*</sup> :</td>
            <td style="width:30%;">
                 <select id="ddlItIdDetail" style="width: 130px;display:none" >
                    </select>
                <input type="text" id="txtaisle" runat="server" class="ItDoseDisabled" style="width: 90%;" readonly="readonly" />
            </td>
            <td style="width:8%;">Rack<sup style="color: red">*</sup> :</td>
            <td style="width:30%;">
                 <select id="ddlItCode" style="width: 130px;display:none" onchange="GetItemDesc(this.value)">
                    </select>
                <input type="text" id="txtrack" runat="server" class="ItDoseDisabled" style="width: 90%;" readonly="readonly" />
            </td>
            <td style="width:4%;"></td>
        </tr>
    </table>
    <table id="tblRacks" style="width:100%;display:none;">
      <tr align="center">
          <td style="width:50%"> 
             <asp:Panel ID="RackPanel" runat="server" Style="display: none; width: 800px;">
                    <div class="blocktitle" style="width: 100%;"> <b>Rack Search</b>
                    </div>
                    <div>
                        <table style="width: 100%;">
                            <tr bgcolor="#FFFFFF" style="height: 30px; background-color: #dce4f9">
                                <td style="text-align: left;">

                                    <input type="button" id="Button2" value="Close" class="btnstyle" style="float: right; width: 100px;" onclick="Close_Unituom()" />
                                </td>
                                <td style="text-align: right;">
                                    <span style="float: left;">Rack Code&nbsp;
                                        <input type="text" id="txtCasesheetSrch" style="width: 200px;" onkeyup="RackSearch('ItDose')" />
                                    </span>Rack Description&nbsp;
                                        <input type="text" id="txtCasesheetDesc" style="width: 200px;" onkeyup="RackSearch('ItDoseDesc')" />
                                </td>
                            </tr>
                            <tr bgcolor="#FFFFFF" style="height: 30px; background-color: #dce4f9">
                                <td style="text-align: left; width: 50%;">&nbsp;&nbsp;&nbsp;&nbsp;ItDoseForm&nbsp;&nbsp;
                                    <input type="text" id="txtCasesheetFormSrch" style="width: 200px;" onkeyup="RackSearch('ItDoseForm')" />
                                </td>
                                <td style="text-align: left; width: 50%;">

                                    <input type="button" style="float: right; width: 100px; display: none;" id="btnupload"
                                        class="btnstyle" value="Upload Xls" onclick="" />
                                </td>
                            </tr>
                        </table>
                        <table width="100%" style="background-color: #FFF8E7;">
                            <tr>
                                <td>
                                    <div id="Div3" style="overflow: scroll; height: 300px; width: 800px;">
                                        <table id="tblCaseSheet" style="width: 779px;">
                                            <thead>
                                                <tr style="background-color: #CCE2FF;">
                                                    <th style="width: 10px;"></th>
                                                    <th style="width: 15%;">Rack Code</th>
                                                    <th style="width: 25%">Description</th>
                                                    <th style="width: 25%">Aisle</th>
                                                </tr>
                                            </thead>

                                        </table>
                                    </div>
                                </td>
                            </tr>
                        </table>
                    </div>
                </asp:Panel>
              </td>
          </tr> 
    </table>
</asp:Content>
