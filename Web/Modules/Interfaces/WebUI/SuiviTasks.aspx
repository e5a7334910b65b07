<%@ Page Language="C#" MasterPageFile="~/Masters/Interfaces/Default.master" AutoEventWireup="true" Inherits="Modules.Interfaces.WebUI.Modules_Interfaces_WebUI_SuiviTasks" Title="Untitled Page" %>
<%@ Register Src="~/Modules/Interfaces/Controls/SuiviTasks.ascx" TagName="SuiviTasks" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Interfaces/Controls/SuiviTasksDetail.ascx" TagName="SuiviTasksDetail" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic2" ProviderID="SuiviTasks1" ConsumerID="SuiviTasksDetail1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:SuiviTasks ID="SuiviTasks1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc1:SuiviTasksDetail ID="SuiviTasksDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
