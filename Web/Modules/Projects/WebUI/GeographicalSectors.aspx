<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/DoubleColumn.master" AutoEventWireup="true" 
Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_GeographicalSectors" 
Culture="fr-FR" Title="Untitled Page" %>
<%@ Register Src="../Controls/GeographicalSectorList.ascx" TagName="GeographicalSectorList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/GeographicalSectorDetail.ascx" TagName="GeographicalSectorDetail" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" Runat="Server">
 <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="GeographicalSectorDetail1" ProviderID="GeographicalSectorList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:GeographicalSectorList ID="GeographicalSectorList1" runat="server" />
           
        </ZoneTemplate> 
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" Runat="Server">
<asp:WebPartZone ID="WebPartZone2" runat="server">
            <ZoneTemplate>
            <uc1:GeographicalSectorDetail ID="GeographicalSectorDetail1" runat="server" />
                  
        </ZoneTemplate> 
    </asp:WebPartZone>
   
</asp:Content>
