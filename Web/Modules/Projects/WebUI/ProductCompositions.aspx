<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/DoubleColumn.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProductCompositions" Title="Untitled Page" %>

<%@ Register Src="../Controls/ProductCompositionDetail.ascx" TagName="ProductCompositionDetail" TagPrefix="uc2" %>
<%@ Register Src="../Controls/ProductCompositionList.ascx" TagName="ProductCompositionList" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" Runat="Server">
<asp:WebPartManager ID="WebPartManager1" runat="server">
    <StaticConnections>
        <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="ProductCompositionDetail1" ProviderID="ProductCompositionList1" />
    </StaticConnections>
</asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ProductCompositionList ID="ProductCompositionList1" runat="server" />
            
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" Runat="Server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:ProductCompositionDetail ID="ProductCompositionDetail1" runat="server" />
            
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
