<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/DoubleColumn.master" AutoEventWireup="true"
    Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_Products" Title="Untitled Page" %>

<%@ Register Src="../Controls/ProductDetail.ascx" TagName="ProductDetail" TagPrefix="uc2" %>
<%@ Register Src="../Controls/ProductList.ascx" TagName="ProductList" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="Server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" runat="server" ConsumerID="ProductDetail1" ProviderID="ProductList1">
            </asp:WebPartConnection>
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ProductList ID="ProductList1" runat="server"/>
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="Server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:ProductDetail ID="ProductDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
