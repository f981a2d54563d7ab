<%@ Page Title="" Language="VB" MasterPageFile="~/Include/Components/CustomToolbar.master"
    AutoEventWireup="false" CodeFile="Indent_StockAdjustment.aspx.vb" Inherits="Indent_StockAdjustment"
    EnableEventValidation="false" EnableViewState="false" %>

<asp:Content ContentPlaceHolderID="ToolbarContent" runat="Server">
      <Files>
        <File path="Omindent/indent_stockadjustment.min.js" />
    </Files>
    <Scripts>
         <asp:ScriptReference Path="~/Omindent/Child_stockdjustment.js" />
    </Scripts>
   <div id="divDisplay" runat="server" style="display: none;">
                        </div>


                           <div id="DivAddNewBatch" runat="server" class="ui-dialog ui-widget ui-widget-content ui-corner-all ui-front ui-draggable ui-resizable">
            <asp:Repeater ID="rptNewBatch" runat="server">
                <HeaderTemplate>
                    <table id="tblNewBatch" rules="all" border="1" style="width: 100%; border: 1px solid gray; border-collapse: collapse;">
                        <tbody id="tblNewBatchbody">
                            <tr id="NewBatchrow" style="text-align: center; height: 15px; display: none; border: solid 1px gray; border-collapse: collapse;">
                                <th class="GridHeader_Gray" id="STactions" style="width: 5%; font-weight: bold;">Actions
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 10%; font-weight: bold;">Item
                                                Lot
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 7%; text-align: right; font-weight: bold;">Available Quantity
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 7%; text-align: right; padding-right: 5px; font-weight: bold;">Quantity
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 7%; font-weight: bold;">Expiry Date
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 5%; font-weight: bold;">Pack
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 5%; text-align: right; font-weight: bold;">Free Qty
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 5%; text-align: right; font-weight: bold;">Pack
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 10%; text-align: right; padding-right: 5px; font-weight: bold;">Purchase Rate
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 10%; text-align: right; padding-right: 5px; font-weight: bold;">MRP
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 7%; font-weight: bold;">Batch Tax
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 10%; font-weight: bold;">Supplier
                                </th>
                                <th class="GridHeader_Gray" scope="col" style="width: 11%; font-weight: bold;">Store
                                </th>
                                <th colspan="2" class="GridHeader_Gray" scope="col" style="width: 3%; font-weight: bold;">Actions
                                </th>
                            </tr>
                </HeaderTemplate>
                <FooterTemplate>
                    <tr>
                        <td style="width: 10%;">
                            <input type="hidden" id="hdnNewBatchId" runat="server" />
                            <input type="hidden" class="Mandatory" tabindex="8" id="hdnNewDcSubHeadId" runat="server" />
                            <input type="hidden" class="Mandatory" tabindex="8" id="hdnNewDcHeadId" value="2" runat="server" />
                            <input type="hidden" class="interTransferFooterFlag" tabindex="8" id="hdnNewisFooter"
                                value="0" runat="server" />
                            <input type="hidden" class="Mandatory" tabindex="8" id="hdnNewSalesTaxItgrp" runat="server" />
                            <input type="hidden" id="hdnPurGrossStu" class="interTransferFooterFlag" runat="server" />
                            <input type="hidden" id="hdnPurConvFactor" class="interTransferFooterFlag" runat="server" />
                            <input id="hdnNewPurGross" type="hidden" class="interTransferFooterFlag" runat="server" />


                            <input type="text" class="Mandatory jumpFocusToNext capitalize noEnterKey" tabindex="8" id="txtNewbatchno" runat="server"
                                maxlength="200" title="Item lot Should not consists special characters" />
                        </td>
                        <td style="width: 7%; text-align: right;">
                            <input type="text" id="txtNewAvlqty" runat="server" readonly="readonly"
                                style="width: 8em; text-align: right; color: #9CA3B0;" class="saveFormat" jumpfocustonext="jumpFocusToNext"
                                tabindex="8" maxlength="18" />
                        </td>
                        <td style="width: 7%; text-align: right; padding-right: 5px;">
                            <input type="text" id="txt_NewQuantity" runat="server" class="Mandatory  jumpFocusToNext"
                                style="width: 8em; text-align: right;" tabindex="8" maxlength="18" onkeypress="return numDotOnly(event)" />                                          
                        </td>
                        <td style="width: 7%;">
                            <input type="text" id="txt_NewExpiryDate" runat="server" class="Mandatory   jumpFocusToNext" readonly="readonly"
                                style="width: 8em; text-align: left;" tabindex="8" maxlength="10" />
                        </td>
                        <td style="width: 5%;">
                            <select id="cmbPurType" runat="server" class="Mandatory" style="width: 5em;text-align:right;">
                                <option value="N">No</option>
                                <option value="B">Box</option>
                                <option value="P">Pack</option>
                            </select>
                        </td>
                        <td style="width: 5%; text-align: right;">
                            <input id="txt_NewPurrate" type="text" runat="server" class="Mandatory   jumpFocusToNext" style="width: 87%; text-align: right;"
                                tabindex="8" onkeypress="return numDotOnly(event)" maxlength="18" />
                        </td>
                        <td style="width: 5%; text-align: right;">
                            <select id="cmbMrpType" runat="server" class="Mandatory" style="width: 5em;text-align:right;">
                                <option value="N">No</option>
                                <option value="B">Box</option>
                                <option value="P">Pack</option>
                            </select>
                        </td>
                        <td style="width: 10%; text-align: right; padding-right: 5px;">
                            <input id="txt_originalMrp" type="text" runat="server" class="Mandatory   jumpFocusToNext" style="width: 88%; text-align: right;"
                                tabindex="8" onkeypress="return numDotOnly(event)" maxlength="18" />
                        </td>
                        <td style="width: 10%; text-align: right; padding-right: 5px;">
                           <input id="txt_NewMrp" type="text" runat="server" class="Mandatory   jumpFocusToNext" style="width: 88%; text-align: right;"
                                tabindex="8" onkeypress="return numDotOnly(event)" maxlength="18" />
                        </td>
                         <td style="width: 7%;">
                            <input type="text" id="txtNewBatchTax" runat="server" tabindex="8" style="width: 80%;" maxlength="18" readonly="readonly" />
                        </td>
                        <td style="width: 10%;">
                            <input type="text" id="txt_NewSupplier" runat="server" tabindex="8" style="width: 88%;" class="Mandatory  clsDictList jumpFocusToNext"/>
                        </td>
                        <td style="width: 11%;">
                            <input type="text" id="txt_NewStore" runat="server" tabindex="9" style="width: 88%;" class="Mandatory"/>
                        </td>
                        <td  style="width: 2%;">
                            <asp:ImageButton CssClass="NewButton" TabIndex="10" Style="padding: 2px; margin-top: 0px;"
                                ToolTip="Add Item" ID="StoreReqImagebtnAdd" runat="server"
                                ImageUrl="../Img/OK.png" CommandName="AddRow" />
                        </td>
                        <td  style="width: 2%;">
                            <asp:ImageButton CssClass="NewButton" TabIndex="11" Style="padding: 2px; margin-top: 0px;"
                                ToolTip="Clear" ID="StoreReqImagebtnClear" runat="server" ImageUrl="../Img/Clear.png"
                                CommandName="ClearTxt" />
                        </td>
                    </tr></tbody></table>
                                
                </FooterTemplate>
            </asp:Repeater>
            <input type="hidden" id="hdnSalesTax" runat="server" value="" />
                                <input type="hidden" id="hdnFootAllowLessMRP" runat="server" value="" />
                             <input type="hidden" id="hidQtyRound" runat="server" />
                            <input type="hidden" id="hidRateRound" runat="server" />
                            
                        </div>

</asp:Content>

<asp:Content ContentPlaceHolderID="toolbar_cphCustomToolbar" runat="Server">
    <input type="button" id="viewList" runat="server" title="Click to view previous" class="NewButton"
        value="View Previous" style="height: 30px; width: 100px;" onclick="ChagePageView()" />
    <input type="button" id="btnPrint" runat="server" accesskey="P" value="Print [Alt+P]" class="NewButton"
        style="height: 30px; width: 100px;" />
    <asp:Button ID="btnTempSave" runat="server" CssClass="NewButton" ToolTip="Click to save"
        AccessKey="S" Text="Save [Alt+S]" Style="height: 30px; width: 100px;" />
    <asp:Button runat="server" ID="SaveButton" Text="Save" class="NewButton" Style="height: 30px; width: 100px; display: none;" />
    <input type="button" name="BackButton" id="BackButton" runat="server" class="NewButton" value="Cancel [Alt+C]"
        style="height: 30px; width: 100px; display: none" accesskey="C" />
    <input type="button" name="cancel" id="BtnCancel" runat="server" class="NewButton" value="Delete[Alt+L]"
        style="height: 30px; width: 100px;" accesskey="L" />
    <asp:Button runat="server" ID="MsgButton" Text="" class="NewButton" Style="height: 30px; width: 100px; display: none" />
    <input type="hidden" id="hdnItCode" runat="server" />
</asp:Content>
