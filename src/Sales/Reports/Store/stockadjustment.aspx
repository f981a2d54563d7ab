<%@ Page Language="VB" MasterPageFile="~/MasterPage_PHR.master" AutoEventWireup="true" CodeFile="stockadjustment.aspx.vb" Inherits="Indent_StockAdjustment" %>

<asp:Content ContentPlaceHolderID="cph_main" runat="Server">


        <div id="divdept" runat="server" style="font-weight: bold; font-size: 12px; color: #024e7f;
            font-family: 'Trebuchet MS', Arial; text-align: left;">
            <asp:Label ID="lbldepartment" runat="server" Visible="true"></asp:Label>
        </div>
        <div class="" style="margin-top: 1%;">
            <div class="row">
                <div class="col-sm-5 col-lg-4">
                    <div class="search_head hidden-phone">
                        <div class="row">
                            <div class="col-sm-3 col-md-3 label_text hidden-phone">
                                <label>
                                    Adj.No. <span class="Mandatory">*</span>
                                </label>
                            </div>
                            <div class="col-sm-6 col-md-4">
                                <asp:ImageButton ID="btnPreviousIndentNew" CssClass="img" AlternateText="Pre" Visible="false"
                                    ImageUrl="~/Images/Search.gif" ToolTip="View" runat="server" />
                                <input disabled="disabled" style="width: 50%; background-color: #EAF4FF;" class="form-control input-sm hidden-phone Mandatory"
                                    id="txtAdjNo" tabindex="1" type="text" runat="server" />
                                <asp:DropDownList ID="ddlAdjNo" runat="server" Style="position: absolute; width: 100%;
                                    display: none;" CssClass="form-control">
                                </asp:DropDownList>
                            </div>
                            <div class="col-sm-3 col-md-4">
                                <asp:ImageButton ID="btnLoadPrevIndentNoItems" AlternateText="Pre" ImageUrl="~/Images/Icons/Load_grid.png"
                                    runat="server" CausesValidation="true" ValidationGroup="Validate_Field" Visible="false"
                                    OnClientClick="return confirm_delete();" OnClick="btnLoadPrevIndentNoItems_Click" />
                            </div>
                        </div>
                    </div>
                </div>
                <div class="col-sm-3 col-lg-4">
                    <div class="search_head hidden-phone" style="height: 30px;">
                        <div class="row">
                            <div class="col-sm-2 label_text" style="text-align: right; width:20%;">
                                <label>
                                    Date <span class="Mandatory">*</span></label>
                            </div>
                            <div class="col-sm-7 entry_data" style="width:50%;">
                                <input type="date" id="txtDocumentDate" style="height: 25px; text-transform: uppercase;"
                                    tabindex="2" class="form-control-res" runat="server" />
                            </div>
                        </div>
                    </div>
                </div>
                <div class="col-sm-2 col-lg-4">
                    <asp:RadioButtonList ID="rbtn_BasedOn" runat="server" Style="top: -31px; position: relative;
                        left: 30px;" RepeatDirection="Horizontal">
                        <asp:ListItem Style="font-size: 11px;" Selected="True" Value="0">Normal</asp:ListItem>
                        <asp:ListItem Style="padding-left: 10px; font-size: 11px;" Value="1">Exp.Med </asp:ListItem>
                    </asp:RadioButtonList>
                </div>
            </div>
        </div>
        
    <input type="hidden" id="hidFootItemSlno" runat="server" value="" />
    <input type="hidden" id="hidFooterDbSerialNo" runat="server" value="NIL" />
    <input type="hidden" id="hidStoreCode" runat="server" value="" />
    <input type="hidden" id="hidSuppCode" runat="server" value="" />
    <input type="hidden" id="hidtypeVal" runat="server" />
    <input type="hidden" id="hidFooterItemCancel" runat="server" value="I" />
    <input type="hidden" id="hidFooterdoctype" runat="server" value="" />
    <input type="hidden" id="hidFooterdocno" runat="server" />
    <input type="hidden" id="hidFooteritcslno" runat="server" value="" />
    <input type="hidden" id="hidDocdt" runat="server" value="" />
    <input type="hidden" id="hidPurtype" runat="server" value="" />
    <input type="hidden" id="hidMrptype" runat="server" />
    <input type="hidden" id="hidstrip" runat="server" value="" />
    <input type="hidden" id="hidpack" runat="server" value="" />
    <input type="hidden" id="hidnewpurrate" runat="server" value="" />
    <input type="hidden" id="hidnewmrp" runat="server" />
    <input type="hidden" id="hidnewOrgMrp" runat="server" />
    <input type="hidden" id="hidnewbatch" runat="server" />
    <input type="hidden" id="hidnewexpiry" runat="server" />
    <input type="hidden" id="hidnewsupplier" runat="server" value="" />
    <input type="hidden" id="hdnItcNew" runat="server" />
    <input type="hidden" id="htditemtxcode" runat="server" />
        <input type="hidden" id="hdnFooterMedCode" runat="server" value="" />
        <input type="hidden" id="hdnFooterITNQOH" runat="server" value="" />
        <input type="hidden" id="hdnFooterITNLQOH" runat="server" value="" />
        <input type="text" id="txt_ItemAlias" tabindex="7" class="Mandatory clsDictList jumpFocusToNext"
            style="width: 88%" runat="server" />
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_Item" tabindex="7" autofocus autocomplete="off" class="Mandatory clsDictList jumpFocusToNext"
                style="width: 95%" runat="server" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_batch" style="width: 92%; text-align: left; background-color: white;" autocomplete="off" runat="server" disabled="true" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_qoh" style="width: 86%; text-align: right; background-color: white;" onkeypress="return numDotOnly(event)" runat="server" disabled="true" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_looseQty" style="width: 86%; text-align: right; background-color: white;"
                tabindex="8" onkeypress="return numDotOnly(event);" runat="server" disabled="true" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_phystock" class="Mandatory jumpFocusToNext" style="width: 85%; text-align: right;"
                tabindex="8" onkeypress="return NumOnly(event)" maxlength="5" autocomplete="off" runat="server" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_looseqtock" class="jumpFocusToNext" onkeypress="return NumOnly(event)"
                style="width: 93%; text-align: right;" maxlength="5" autocomplete="off" runat="server" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txtTax" class="clsDictList jumpFocusToNext" style="width: 88%; text-align: left;" autocomplete="off"
              readonly="readonly" runat="server" />
        </div>
        <div class="col-md-1 col-sm-1 entry_data hidden-phone">
            <input type="text" id="txt_Store" class="Mandatory  clsDictList jumpFocusToNext"
                 style='width: 88%; text-align: left;' autocomplete="off" runat="server"
               readonly="readonly" />
        </div>
        <div class="col-md-2 col-sm-2 entry_data hidden-phone">
            <input type="text" id="txt_Remarks" class="jumpFocusToNext" style="width: 90%; text-align: left;"
                maxlength="30" tabindex="9" autocomplete="off" runat="server" />
        </div>       
</asp:Content>
