<%@ Page Language="C#" AutoEventWireup="true" CodeFile="Classifications.aspx.cs" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_Classifications"
    Culture="fr-FR" MasterPageFile="~/Masters/Parameters/RightDoubleColumn.master" Title="Untitled Page" %>
<%@ Register Src="../Controls/TherapeuticClass1CodeList.ascx" TagName="TherapeuticClass1CodeList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/Classifications.ascx" TagName="Classifications" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" Runat="Server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="Classifications1" ProviderID="TherapeuticClass1CodeList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:TherapeuticClass1CodeList ID="TherapeuticClass1CodeList1" runat="server" />
        </ZoneTemplate> 
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" Runat="Server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
            <ZoneTemplate>
            <uc1:Classifications ID="Classifications1" runat="server" />
        </ZoneTemplate> 
    </asp:WebPartZone>
</asp:Content>
