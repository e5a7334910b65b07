<%@ Page Language="C#" MasterPageFile="~/Masters/Interfaces/Default.master" AutoEventWireup="true" Inherits="Modules.Interfaces.WebUI.Modules_Interfaces_WebUI_PlanificationTasks" Title="Untitled Page" %>
<%@ Register Src="~/Modules/Interfaces/Controls/PlanificationTasks.ascx" TagName="PlanificationTasks" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Interfaces/Controls/PlanificationTasksDetail.ascx" TagName="PlanificationTasksDetail" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic2" ProviderID="PlanificationTasks1" ConsumerID="PlanificationTasksDetail1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:PlanificationTasks ID="PlanificationTasks1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc1:PlanificationTasksDetail ID="PlanificationTasksDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
