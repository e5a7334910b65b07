<%@ Page Language="C#" MasterPageFile="~/Masters/Editions/SingleColumn.master" AutoEventWireup="true"
    Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_StatistiqueByEventType" %>
<%@ Register Src="../Controls/EditionHeader.ascx" TagName="EditionHeader" TagPrefix="uc1" %>
<%@ Register Src="../Controls/StatistiqueByEventType.ascx" TagName="StatistiqueByEventType" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" ConsumerID="StatistiqueByEventType1" ProviderID="EditionHeader1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:EditionHeader ID="EditionHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc1:StatistiqueByEventType ID="StatistiqueByEventType1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
