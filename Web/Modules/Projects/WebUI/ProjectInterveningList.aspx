<%@ Page Language="C#" MasterPageFile="~/Masters/Projects/SingleColumn.master" AutoEventWireup="true" Title="" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProjectIntervening" %>
<%@ Register Src="~/Modules/Projects/Controls/ProjectHeader.ascx" TagName="ProjectHeader" TagPrefix="UC1" %>
<%@ Register Src="~/Modules/Projects/Controls/ProjectInterveningList.ascx" TagName="ProjectInterveningList" TagPrefix="UC2" %>
<%@ Register Src="~/Modules/Projects/Controls/DataVisibility.ascx" TagName="DataVisibility" TagPrefix="UC3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="ProjectInterveningList1" ProviderID="ProjectHeader1" />
            <asp:WebPartConnection ID="WebPartConnection1" ConsumerID="DataVisibility1" ProviderID="ProjectInterveningList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <UC1:ProjectHeader ID="ProjectHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone2" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <UC2:ProjectInterveningList ID="ProjectInterveningList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone ID="WebPartZone3" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <UC3:DataVisibility ID="DataVisibility1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
