<%@ Page Language="C#"  AutoEventWireup="true" MasterPageFile="~/Masters/Projects/SingleColumn.master"  Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_Classifications" %>
<%@ Register Src="../Controls/TherapeuticClass1CodeList.ascx" TagName="TherapeuticClass1List"
    TagPrefix="uccl" %>
<%@ Register Src="../Controls/Classifications.ascx" TagName="Classifications" TagPrefix="ucdoc" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
<asp:WebPartManager ID="WebPartManager1" runat="server">
    <StaticConnections>
        <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="Classifications1" ProviderID="TherapeuticClass1CodeList1" />
    </StaticConnections>
  </asp:WebPartManager> 
      
    <asp:WebPartZone ID="WebPartZone1" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <uccl:TherapeuticClass1List ID="TherapeuticClass1CodeList1" runat="server"  />
        </ZoneTemplate>
    </asp:WebPartZone>
        
    <asp:WebPartZone ID="WebPartZone2" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <ucdoc:Classifications ID="Classifications1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
        
</asp:Content>
