<%@ Page Language="C#" MasterPageFile="~/Masters/CallCenter/SingleColumn.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_EventManagement" Title="Untitled Page" %>
<%@ Register Src="~/Modules/Projects/Controls/ProjectHeader.ascx" TagName="ProjectHeader" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Projects/Controls/EventList.ascx" TagName="EventList" TagPrefix="uc2" %>
<%@ Register Src="~/Modules/Projects/Controls/EventDetail.ascx" TagName="EventDetail" TagPrefix="uc3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
<asp:WebPartManager ID="WebPartManager1" runat="server">
    <StaticConnections>
        <asp:WebPartConnection ID="Wpc1" ConsumerID="EventList1" ProviderID="ProjectHeader1" />
        <asp:WebPartConnection ID="Wpc2" ConsumerID="EventDetail1" ProviderID="EventList1" />
    </StaticConnections>
</asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <uc1:ProjectHeader ID="ProjectHeader1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td>
                <asp:WebPartZone ID="WebPartZone2" runat="server" LayoutOrientation="Horizontal">
                    <ZoneTemplate>
                        <uc2:EventList ID="EventList1" runat="server" />
                    </ZoneTemplate>
                </asp:WebPartZone>
            </td>
            <td>
                <asp:WebPartZone ID="WebPartZone3" runat="server" LayoutOrientation="Horizontal">
                    <ZoneTemplate>
                        <uc3:EventDetail ID="EventDetail1" runat="server" />
                    </ZoneTemplate>
                </asp:WebPartZone>
            </td>
        </tr>
    </table>
</asp:Content>
