<%@ Page Language="VB" MasterPageFile="~/Master/BaseMaster.master" AutoEventWireup="false" CodeFile="multipleitemstockadjustment.aspx.vb" Inherits="Store_MultipleItemStockAdjustment" title="Store - Multiple Item Stock Adjustments (GRN)" %>

<%@ MasterType VirtualPath="~/Master/BaseMaster.master" %>
<%@ Register Src="~/UserControls/FavouriteMenu.ascx" TagName="FavouriteMenu" TagPrefix="uc1" %>
<%@ Register Src="~/UserControls/SearchMenu.ascx" TagName="SearchMenu" TagPrefix="uc1" %>
<%@ Register Src="~/UserControls/DepartmentdateSessionControl.ascx" TagName="sessionControl" TagPrefix="uc2" %>
<%@ Register Src="~/UserControls/StoreItem.ascx" TagName="storeItem" TagPrefix="uc5" %>
<%@ Register Src="~/UserControls/ModuleControl.ascx" TagName="moduleControl" TagPrefix="uc6" %>
<%@ Register Src="~/UserControls/DirectInvoice.ascx" TagName="directInvoice" TagPrefix="uc7" %>
<%@ Register Src="~/UserControls/GoodsReceivedNote.ascx" TagName="goodsReceivedNotes" TagPrefix="uc8" %>
<%@ Register Src="~/UserControls/UserPreference.ascx" TagName="userpreference" TagPrefix="uc9" %>

<asp:Content ID="content1" ContentPlaceHolderID="CPHDESC" runat="Server" >
    <asp:UpdatePanel ID="UpdatePanel1" runat="server" >
        <ContentTemplate>
            <div id="desc">
                <uc7:directInvoice ID="directInvoice1" runat="server" Parameter="N" />
                <asp:Label ID="Label1" runat="server" Visible="False" />
            </div>
        </ContentTemplate>
    </asp:UpdatePanel>
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="CPHMENU" runat="server">
    <uc1:FavouriteMenu ID="FavouriteMenu1" runat="server" />
    <uc1:SearchMenu ID="SearchMenu1" runat="server" />
    <uc5:storeItem ID="storeItem1" runat="server"/>
    <uc8:goodsReceivedNotes ID="goodsReceivedNotes1" runat="server" />
    <uc6:moduleControl ID="ModuleControl1" runat="server" />
    <uc9:userpreference ID="userpreference1" runat="server" />
</asp:Content>

<asp:Content ID="content3" ContentPlaceHolderID="CPHCONTENT" runat="Server">
<div id="content">
    <asp:UpdatePanel ID="UpdatePanel2" runat="server" >
        <ContentTemplate>
            <uc2:sessionControl ID="sessionControl2" runat="server" Transaction="true" />
        </ContentTemplate>
    </asp:UpdatePanel>
    <asp:UpdatePanel ID="UpdatePanel3" runat="server"   UpdateMode="Conditional">
    </asp:UpdatePanel>
</div>
</asp:Content>

<asp:Content ID="content44" ContentPlaceHolderID="CPHPOPUP" runat="server">
    <uc1:SearchMenu ID="SearchMenu2" runat="server" />
</asp:Content>
