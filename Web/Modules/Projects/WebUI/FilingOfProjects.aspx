<%@ Page Language="C#" MasterPageFile="~/Masters/Projects/DoubleColumn.master" AutoEventWireup="true" Title="" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_FilingOfProjects" %>
<%@ Register Src="~/Modules/Projects/Controls/ArchivageList.ascx" TagName="ArchivageList" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Projects/Controls/ProjectDetail.ascx" TagName="ProjectDetail" TagPrefix="uc2" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" ConsumerID="ProjectDetail1" ProviderID="ArchivageList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ArchivageList ID="ArchivageList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:ProjectDetail ID="ProjectDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
