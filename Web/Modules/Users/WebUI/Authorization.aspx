<%@ Page Language="C#" MasterPageFile="~/Masters/Administration/RightDoubleColumn.master"
    AutoEventWireup="true" Inherits="Modules.Users.WebUI.Modules_Users_WebUI_AUthorization"
    EnableEventValidation="false" Title="Untitled Page" %>

<%@ Register Src="../Controls/ProfileList.ascx" TagName="ProfileList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/AuthorizationList.ascx" TagName="AuthorizationList"
    TagPrefix="uc2" %>
<%@ Import Namespace="Resources" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="Server">
    <asp:WebPartManager ID="WpmUser" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" runat="server" ConsumerID="AuthorizationList1"
                ProviderID="ProfileList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="Wpz1" runat="server" ApplyStyleSheetSkin="True">
        <ZoneTemplate>
            <uc1:ProfileList ID="ProfileList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="Server">
    <asp:WebPartZone ID="Wpz2" runat="server" ApplyStyleSheetSkin="True">
        <ZoneTemplate>
            <uc2:AuthorizationList ID="AuthorizationList1" runat="server" />     
        </ZoneTemplate>
    </asp:WebPartZone>
 </asp:Content>
