<%@ Page Language="C#" MasterPageFile="~/Masters/CallCenter/SingleColumn.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_CallCenter" Title="Untitled Page" %>

<%@ Register Src="../Controls/DataVisibility.ascx" TagName="DataVisibility" TagPrefix="uc2" %>

<%@ Register Src="../Controls/CallCenterManagement.ascx" TagName="CallCenterManagement"
    TagPrefix="uc1" %>

<%@ Register Src="../Controls/CallCenterHeader.ascx" TagName="CallCenterHeader" TagPrefix="uc3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
   <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
             <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="CallCenterManagement1" ProviderID="CallCenterHeader1"/>
             <asp:WebPartConnection ID="ConnexionStatic2" ConsumerID="DataVisibility1" ProviderID="CallCenterManagement1"/>     
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <uc3:CallCenterHeader ID="CallCenterHeader1" runat="server" />     
        </ZoneTemplate>
    </asp:WebPartZone>
     <asp:WebPartZone ID="WebPartZone2" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <uc1:CallCenterManagement ID="CallCenterManagement1" runat="server" />
           
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone3" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
         <uc2:DataVisibility ID="DataVisibility1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
