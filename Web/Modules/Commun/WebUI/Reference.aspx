<%@ Page Language="C#" MasterPageFile="~/Masters/Administration/ThirdColumn.master" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_Reference" Title="Untitled Page" %>
<%@ Register Src="../Controls/ReferenceKeyWordReferenceList.ascx" TagName="ReferenceKeyWordReferenceList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/ReferenceList.ascx" TagName="ReferenceList" TagPrefix="uc2" %>
<%@ Register Src="../Controls/ReferenceDetail.ascx" TagName="ReferenceDetail" TagPrefix="uc3" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">

  <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="ReferenceList1" ProviderID="ReferenceKeyWordReferenceList1" />
            <asp:WebPartConnection ID="ConnexionStatic2" ConsumerID="ReferenceDetail1" ProviderID="ReferenceList1" />
        </StaticConnections>
    </asp:WebPartManager>

    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ReferenceKeyWordReferenceList ID="ReferenceKeyWordReferenceList1" runat="server" />
            
            
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:ReferenceList ID="ReferenceList1" runat="server" />
           
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="Cph3" runat="server">
    <asp:WebPartZone ID="WebPartZone3" runat="server">
        <ZoneTemplate>
            <uc3:ReferenceDetail ID="ReferenceDetail1" runat="server" />
                    
        </ZoneTemplate>
    </asp:WebPartZone>
    <anthemext:ProgressBar ID="ProgressBar1" runat="server" BackGroundColor="green" AutoUpdateAfterCallBack="false" Visible="false" Width="110px" />
</asp:Content>
