<%@ Page Language="C#"  AutoEventWireup="true" MasterPageFile="~/Masters/Editions/SingleColumn.master" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_NbALLEffectedVisiteHorsV0" %>
<%@ Register Src="../Controls/EditionHeader.ascx" TagName="EditionHeader" TagPrefix="uc1" %>
<%@ Register Src="../Controls/NbALLEffectedVisiteHorsV0.ascx" TagName="NbALLEffectedVisiteHorsV0" TagPrefix="uc1" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" ConsumerID="NbALLEffectedVisiteHorsV0_1" ProviderID="EditionHeader1"
                />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:EditionHeader ID="EditionHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc1:NbALLEffectedVisiteHorsV0 ID="NbALLEffectedVisiteHorsV0_1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
