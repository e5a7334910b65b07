<%@ Page Language="C#" MasterPageFile="~/Masters/Projects/ThirdColumn.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_DocumentManagement" Title="Untitled Page" %>
<%@ Register Src="../Controls/ProjectCodeList.ascx" TagName="ProjectCodeList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/DocumentList.ascx" TagName="DocumentList" TagPrefix="uc2" %>
<%@ Register Src="../Controls/DocumentDetail.ascx" TagName="DocumentDetail" TagPrefix="uc3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="DocumentList1" ProviderID="ProjectCodeList1" />
            <asp:WebPartConnection ID="WebPartConnection1" ConsumerID="DocumentDetail1" ProviderID="DocumentList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ProjectCodeList ID="ProjectCodeList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:DocumentList ID="DocumentList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="Cph3" runat="server">
    <asp:WebPartZone ID="WebPartZone3" runat="server">
        <ZoneTemplate>
            <uc3:DocumentDetail ID="DocumentDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
