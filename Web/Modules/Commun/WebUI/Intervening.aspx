<%@ Page Language="C#" AutoEventWireup="true" MasterPageFile="~/Masters/Parameters/SingleColumn.master" Inherits="Modules.Commun.WebUI.Modules_Parameters_WebUI_Intervening" Title="Untitled Page" %>
<%@ Register Src="../Controls/InterveningDetail.ascx" TagName="InterveningDetail" TagPrefix="uc1" %>
<%@ Register Src="../Controls/InterveningList.ascx" TagName="InterveningList" TagPrefix="uc2" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="InterveningDetail1" ProviderID="InterveningList1" />
        </StaticConnections>
    </asp:WebPartManager>

    <asp:WebPartZone runat="server" ID="WebPartZone1">
        <ZoneTemplate>
            <uc2:InterveningList ID="InterveningList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
    <asp:WebPartZone runat="server" ID="WebPartZone2">
        <ZoneTemplate>
            <uc1:InterveningDetail ID="InterveningDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
