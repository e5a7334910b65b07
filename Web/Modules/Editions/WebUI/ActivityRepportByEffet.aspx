<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_ActivityRepportByEffet"
    MasterPageFile="~/Masters/Editions/SingleColumn.master" Title="Untitled Page" %>

<%@ Register Src="../Controls/EditionHeader.ascx" TagName="EditionHeader" TagPrefix="uc2" %>
<%@ Register Src="../Controls/ActivityRepportByEffet.ascx" TagName="ActivityRepportByEffet"
    TagPrefix="uc3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="Server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ConsumerID="ActivityRepportByEffet1" ID="Wpc1" ProviderID="EditionHeader1"
                runat="server" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc2:EditionHeader ID="EditionHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc3:ActivityRepportByEffet ID="ActivityRepportByEffet1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
