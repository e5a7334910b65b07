<%@ Page Language="C#" MasterPageFile="~/Masters/Projects/DoubleColumn.master" AutoEventWireup="true" Title="" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_UserReplacements" %>
<%@ Register Src="~/Modules/Projects/Controls/UserReplacementList.ascx" TagName="UserReplacementList" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Projects/Controls/UserReplacementDetail.ascx" TagName="UserReplacementDetail" TagPrefix="uc2" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="UserReplacementDetail1" ProviderID="UserReplacementList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:UserReplacementList ID="UserReplacementList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:UserReplacementDetail ID="UserReplacementDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
