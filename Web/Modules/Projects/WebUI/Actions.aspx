<%@ Page Language="C#" MasterPageFile="~/Masters/Projects/SingleColumn.master" AutoEventWireup="true" Title="Untitled Page" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_Actions" %>
    <%@ Register Src="../Controls/ProjectHeader.ascx" TagName="ProjectHeader" TagPrefix="UC2" %>
<%@ Register Src="../Controls/ActionList.ascx" TagName="ActionList" TagPrefix="UC1" %>
<%@ Register Src="../Controls/DataVisibility.ascx" TagName="DataVisibility" TagPrefix="UC3" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
<asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="ActionList1" ProviderID="ProjectHeader1" />
            <asp:WebPartConnection ConsumerID="DataVisibility1" ID="WebPartConnection1" 
                ProviderID="ActionList1" />
        </StaticConnections>
   </asp:WebPartManager> 
     
    <asp:WebPartZone ID="WebPartZone1" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <UC2:ProjectHeader ID="ProjectHeader1" runat="server" />

        </ZoneTemplate>
    </asp:WebPartZone>
        
    <asp:WebPartZone ID="WebPartZone2" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <UC1:ActionList ID="ActionList1" runat="server" />
   
        </ZoneTemplate>
    </asp:WebPartZone>
        
    <asp:WebPartZone ID="WebPartZone3" runat="server" LayoutOrientation="Horizontal">
        <ZoneTemplate>
            <UC3:DataVisibility ID="DataVisibility1" runat="server"  />
   
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
