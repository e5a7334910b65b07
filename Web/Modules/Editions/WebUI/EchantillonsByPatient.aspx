<%@ Page Language="C#" AutoEventWireup="true" MasterPageFile="~/Masters/Editions/SingleColumn.master" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_EchantillonsByPatient" %>
<%@ Register Src="../Controls/EditionHeader.ascx" TagName="EditionHeader" TagPrefix="uc1" %>
<%@ Register Src="../Controls/EchantillonsByPatient.ascx" TagName="EchantillonsByPatient" TagPrefix="uc2" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" ConsumerID="EchantillonsByPatient1" ProviderID="EditionHeader1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:EditionHeader ID="EditionHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:EchantillonsByPatient ID="EchantillonsByPatient1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
