<%@ Page Language="C#" AutoEventWireup="true" CodeBehind="NbALLEffectedVisiteHorsV0.aspx.cs"
    Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_NbALLEffectedVisiteHorsV0"
    MasterPageFile="~/Masters/Editions/SingleColumn.master" %>

<%@ Register Src="../Controls/EditionHeader.ascx" TagName="EditionHeader" TagPrefix="uc1" %>
<%@ Register Src="../Controls/NbALLEffectedVisiteHorsV0.ascx" TagName="NbALLEffectedVisiteHorsV0"
    TagPrefix="uc2" %>
<asp:Content ID="Content1" runat="server" ContentPlaceHolderID="Cph1">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ConsumerID="NbALLEffectedVisiteHorsV0_1" 
                ID="Wpc1" ProviderID="EditionHeader1" runat="server" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:EditionHeader ID="EditionHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:NbALLEffectedVisiteHorsV0 ID="NbALLEffectedVisiteHorsV0_1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
