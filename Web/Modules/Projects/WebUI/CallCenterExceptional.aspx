<%@ Page Language="C#" MasterPageFile="~/Masters/CallCenter/SingleColumn.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_CallCenterExceptional" Title="Untitled Page" %>
<%@ Register Src="~/Modules/Projects/Controls/ProjectHeader.ascx" TagName="ProjectHeader" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Projects/Controls/CallCenterExceptionalManagement.ascx" TagName="CallCenterExceptionalManagement" TagPrefix="uc2" %>
<%@ Register Src="~/Modules/Projects/Controls/DataVisibility.ascx" TagName="DataVisibility" TagPrefix="uc3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
 <asp:WebPartManager ID="WebPartManager1" runat="server">
    <StaticConnections>
        <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="CallCenterExceptionalManagement1" ProviderID="ProjectHeader1" />
        <asp:WebPartConnection ID="ConnexionStatic2" ConsumerID="DataVisibility1" ProviderID="CallCenterExceptionalManagement1" />
    </StaticConnections>
</asp:WebPartManager>
<asp:WebPartZone ID="WebPartZone1" runat="server" LayoutOrientation="Horizontal">
<ZoneTemplate>
    <uc1:ProjectHeader ID="ProjectHeader1" runat="server" />
</ZoneTemplate>
</asp:WebPartZone>
<asp:WebPartZone ID="WebPartZone2" runat="server" LayoutOrientation="Horizontal">
<ZoneTemplate>
    <uc2:CallCenterExceptionalManagement ID="CallCenterExceptionalManagement1" runat="server" />
</ZoneTemplate>
</asp:WebPartZone>
<asp:WebPartZone ID="WebPartZone3" runat="server" LayoutOrientation="Horizontal">
<ZoneTemplate>
    <uc3:DataVisibility ID="DataVisibility1" runat="server" />
</ZoneTemplate>
</asp:WebPartZone>
</asp:Content>
