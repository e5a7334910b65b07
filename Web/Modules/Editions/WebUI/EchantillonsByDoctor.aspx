<%@ Page Language="C#"  AutoEventWireup="true" MasterPageFile="~/Masters/Editions/SingleColumn.master" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_EchantillonsByDoctor" %>

<%@ Register src="../Controls/EditionHeader.ascx" tagname="EditionHeader" tagprefix="uc1" %>

<%@ Register Src="../Controls/EchantillonsByDoctor.ascx" TagName="EchantillonsByDoctor"
    TagPrefix="uc2" %>
    <asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    <StaticConnections>
    <asp:WebPartConnection ID="Wpc1" ConsumerID="EchantillonsByDoctor1" ProviderID="EditionHeader1" />
    </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server"  >
            <ZoneTemplate>
                <uc1:EditionHeader ID="EditionHeader1" runat="server" />
            </ZoneTemplate>
        </asp:WebPartZone>
        <asp:WebPartZone ID="WebPartZone2" runat="server">
            <ZoneTemplate>
                <uc2:EchantillonsByDoctor ID="EchantillonsByDoctor1" runat="server" />
            </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Content>
