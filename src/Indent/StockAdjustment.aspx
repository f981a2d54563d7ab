<%@ Page Language="VB" AutoEventWireup="false" Async="true" CodeFile="StockAdjustment.aspx.vb" Inherits="Indent_StockAdjustment" EnableEventValidation="false" %>
<%@ Register Assembly="obout_Grid_NET" Namespace="Obout.Grid" TagPrefix="ig" %>
<%@ Register Src="~/UserControls/ProductSearch.ascx" TagName="ProductSearch" TagPrefix="mas" %>
<%@ Register Src="~/UserControls/Supplier.ascx" TagName="Supplier" TagPrefix="mas" %>
<%@ Register Src="~/UserControls/ICD.ascx" TagName="ICD" TagPrefix="uc8" %>
<%@ Register TagPrefix="gst" Namespace="Subgurim.Controles" Assembly="GMaps" %>

<!DOCTYPE html>
<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <title>Stock Adjustment</title>
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
</head>
<body>
    <form id="form1" runat="server">

    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <asp:UpdateProgress ID="updateProgress1" runat="server">
        <ProgressTemplate>
                <div class="divLoadStatus" style="top: 4px">
                    Working...Please Wait...
                </div>
            </ProgressTemplate>
    </asp:UpdateProgress>
    <div id="titledisplay" runat="server" class="TitleDisplay">
        Advanced Search for Requests
    </div>
    <input type="hidden" id="RateRights" runat="server" />
    <input type="hidden" id="hdnPageState" runat="server" value="I" />
    <input type="hidden" id="hdnEdtDbSerialNo" runat="server" value="" />
    <input type="hidden" id="hdnRequsetFrom" runat="server" value="" />
    <input type="hidden" id="hdnOutletCode" runat="server" value="" />
    <input type="hidden" id="hdnReqDocId" runat="server" value="" />
    <input type="hidden" id="hdnReqType" runat="server" value="P" />
    <input type="hidden" id="hdnReqtBy" runat="server" value="" />
    <input type="hidden" id="hdnPriority" runat="server" value="H" />
    <input type="hidden" id="hdnReqTo" runat="server" value="S" />
    <input type="hidden" id="hdnReqFrom" runat="server" value="" />
    <input type="hidden" id="hdnPharCode" runat="server" value="" />
    <input type="hidden" id="hdnStoreCode" runat="server" value="" />
    <input type="hidden" id="hdnActionState" runat="server" />
    <input type="hidden" id="hdnDeleteReason" runat="server" />
    <input type="hidden" id="hdnFocusControl" runat="server" value="RptrStoreRequestTable_txt_Item" />
    <div id="mainborder" class="leftalign">
            <div class="row leftalign" style="width: 60%; padding-bottom: 6px; margin-left: 200px;">
               
                <table>
                    <tr>
                        <td>
                            <div id="div_date" runat="server" class="" style="font-weight: bold;">
                                    </div>
                        </td>
                        <td>|</td>
                        <td>

                            <div id="div_outlet" runat="server" class="" style="font-weight: bold;">
                                    </div>
                        </td>
                        <td>|</td>
                        <td>

                            <div id="div_hosp" runat="server" class="" style="font-weight: bold;">
                                    </div>
                        </td>
                        <td>|</td>
                        <td>

                            <div id="div_user" runat="server" class="" style="font-weight: bold;">
                                    </div>
                        </td>
                    </tr>
                </table>


            </div>
            

                    <div class="row leftalign">
                        <span id="Span1" runat="server" class="<%--UserName--%>" style="cursor: default; margin-left: 10px; /*padding-right: 25px; */">From</span>
                        <input id="txtFDate" runat="server" type="text" class="serchdateclass" style="width: 100PX; position: relative;"
                            placeholder="From Date" title="From Date" autocomplete="off" />
                        <span id="Span2" runat="server" class="<%--UserName--%>" style="cursor: default; margin-left: 10px; /*padding-right: 25px; */">To</span>
                        <input id="txtTDate" runat="server" type="text" class="serchdateclass" style="width: 90PX; position: relative;"
                            placeholder="To Date" title="To Date" autocomplete="off" />
                        <span id="Span3" runat="server" class="<%--UserName--%>" style="cursor: default; margin-left: 10px; /*padding-right: 25px; */">Alias</span>
                        <input id="txtAlias" runat="server" type="text" class="serchdateclass" style="width: 150PX; position: relative;"
                            placeholder="Item Alias" title="Item Alias" autocomplete="off" />
                        <span id="Span4" runat="server" class="<%--UserName--%>" style="cursor: default; margin-left: 10px; /*padding-right: 25px; */">Item</span>
                        <input id="txtItem" runat="server" type="text" class="serchdateclass" style="width: 250pX; position: relative;"
                            placeholder="Item Name" title="Item Name" autocomplete="off" />
                        <input type="hidden" id="hdnItemId" runat="server" />
                        <asp:Button ID="PendingSearch" runat="server" Text="Search [Alt+R]" AccessKey="R"
                            CssClass="NewButton" ToolTip="Click to search" Style="margin-top: 0px;" />


                    </div>
                 </div>    
    </form>
</body>
</html>
