<%@ Page Language="VB" MasterPageFile="~/PharmacyStoreMaster.master" AutoEventWireup="false" CodeFile="~/PharmacyStore/MultipleItemStockAdjustment.aspx.vb" Inherits="Store_MultipleItemStockAdjustment" title="Stock Adjustment" EnableEventValidation="false" %>

<asp:Content ID="Content1" ContentPlaceHolderID="head" runat="Server">
<head id="Head1" runat="server">
<title>Stock Adjustment</title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/Store.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <script src="../jqueryui/js/jquery.datetimepicker.js" type="text/javascript"></script>
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
     <link href="css/CommonStyles.css" rel="Stylesheet" type="text/css" />
</head>
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" runat="server" EnableEventValidation="true" >

    <asp:ScriptManager ID="ScriptManager1" runat="server"></asp:ScriptManager>

            <div id="DivRightCloseButton" runat="server" style="position: absolute; top: -2px; right: 3px; width: 15px; height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);">
            <img src="../Img/whiteclose.png" id="btnDialogClose" style="margin-left: -3px;" title="Close">
        </div>
                   <asp:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
            <div class="divLoadStatus">
                Processing.. Please Wait...</div>
         </ProgressTemplate>
        </asp:UpdateProgress>
            <input type="hidden" id="hdnOutletCode" runat="server" value="" />
        <input type="hidden" id="hdnActionState" runat="server" />
        <input type="hidden" id="hdnItemListing" runat="server" value="" />
        <div id="dtxt_ItemivDate" runat="server" class=""  style="font-weight:bold">
                        </div>
                                             <div id="divHosp" runat="server" class=""  style="font-weight:bold">
                        </div>
                     <div id="divUser" runat="server" class=""  style="font-weight:bold">
                        </div>
         <input type="hidden" id="hdnTempItemCode" runat="server" />
            <input type="hidden" id="hdnTempBreakableQty" runat="server" />
            <input type="hidden" id="hdnTempBreakable" runat="server" />
            <input type="hidden" id="hdnTempMRP" runat="server" />
            <input type="hidden" id="hdnTempPRate" runat="server" />
            <input type="hidden" id="hdntxcode" runat="server" />
            <input type="hidden" id="hidnewtaxcode" runat="server" />
                <input type="hidden" id="hdntaxdesc" runat="server" />
                <input type="hidden" id="hdnmode" runat="server" />
            <input type="hidden" id="hdnTxSaleTaxPer" runat="server" value="" />
    <input type="button" id="btnrefresh" runat="server" style="display:none;" />
        
    <div id="divcontents" runat="server" >
           
                                <tr>
                                    <td class='' style="text-align: left; width: 3%;">
                                        <%# Convert.ToString(Container.DataItem("Slno"))%>
                                        <input type="hidden" id="hdnAdjSlno" runat='server' value='<%#Convert.ToString(Container.DataItem("Slno"))%>' />
                                        <input type="hidden" id="hdnCatCode" runat='server' value='<%#Convert.ToString(Container.DataItem("CatCode"))%>' />
                                        <input type="hidden" id="hdnItCode" runat='server' value='<%#Convert.ToString(Container.DataItem("ItemCode"))%>' />
                               
                                    </td>
                                    <td class='' style="text-align: Left; width: 20%;">
                                        <%#Container.DataItem("Category")%>
                                        <input type="hidden" id="hdnCatName" runat='server' value='<%#Container.DataItem("Category")%>' />
                                    </td>

         </div>
</asp:Content>
