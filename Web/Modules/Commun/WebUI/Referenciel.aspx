<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/ThirdColumn.master" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_Referenciel" Title="Untitled Page" %>
<%@ Register Src="../Controls/ReferencielKeyWordReferencielList.ascx" TagName="ReferencielKeyWordReferencielList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/ReferencielList.ascx" TagName="ReferencielList" TagPrefix="uc2" %>
<%@ Register Src="../Controls/ReferencielDetail.ascx" TagName="ReferencielDetail" TagPrefix="uc3" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">

  <asp:WebPartManager ID="WebPartManager1" runat="server">
      <StaticConnections>
          <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="ReferencielList1" ProviderID="ReferencielKeyWordReferencielList1" />
          <asp:WebPartConnection ID="ConnexionStatic2" ConsumerID="ReferencielDetail1" ProviderID="ReferencielList1" />
      </StaticConnections>
  </asp:WebPartManager>

    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ReferencielKeyWordReferencielList ID="ReferencielKeyWordReferencielList1" runat="server" />
            
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc2:ReferencielList ID="ReferencielList1" runat="server" />
           
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="Cph3" runat="server">
    <asp:WebPartZone ID="WebPartZone3" runat="server">
        <ZoneTemplate>
            <uc3:ReferencielDetail ID="ReferencielDetail1" runat="server" />
                    
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
