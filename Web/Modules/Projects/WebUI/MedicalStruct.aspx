<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/DoubleColumn.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_MedicalStruct" Title="" %>

<%@ Register Src="../Controls/MedicalStructDetail.ascx" TagName="MedicalStructDetail" TagPrefix="uc2" %>
<%@ Register Src="../Controls/MedicalStructList.ascx" TagName="MedicalStructList" TagPrefix="uc1" %>

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" Runat="Server">
<asp:WebPartManager ID="WebPartManager1" runat="server">
    <StaticConnections>
        <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="MedicalStructDetail1" ProviderID="MedicalStructList1" />
    </StaticConnections>
</asp:WebPartManager>
    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:MedicalStructList ID="MedicalStructList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" Runat="Server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:MedicalStructDetail ID="MedicalStructDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
