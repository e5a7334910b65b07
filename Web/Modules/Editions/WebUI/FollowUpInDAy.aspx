<%@ Page Language="C#" MasterPageFile="~/Masters/Editions/SingleColumn.master" AutoEventWireup="true" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_FollowUpInDAy" %>
<%@ Register Src="~/Modules/Editions/Controls/EditionHeader.ascx" TagName="EditionHeader" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Editions/Controls/FollowUpInDAy.ascx" TagName="FollowUpInDAy" TagPrefix="uc2" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" Runat="Server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" ConsumerID="FollowUpInDAy1" ProviderID="EditionHeader1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:EditionHeader ID="EditionHeader1" runat="server" />

        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>  
            <uc2:FollowUpInDAy ID="FollowUpInDAy1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
