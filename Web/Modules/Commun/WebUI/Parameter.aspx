<%@ Page Language="C#" AutoEventWireup="true" MasterPageFile="~/Masters/Administration/DoubleColumn.master" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_Parameter" EnableEventValidation="false" Title="Untitled Page" %>
<%@ Register Src="../Controls/ParameterList.ascx" TagName="ParameterList" TagPrefix="uc1" %>
<%@ Register Src="../Controls/ParameterDetail.ascx" TagName="ParameterDetail" TagPrefix="uc2" %>
 

<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
 
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" ConsumerID="ParameterDetail1" ProviderID="ParameterList1" />
        </StaticConnections>
    </asp:WebPartManager>

    <asp:WebPartZone runat="server" ID="WebPartZone1">
        <ZoneTemplate>
            
            <uc1:ParameterList ID="ParameterList1" runat="server" />
 
        </ZoneTemplate>
    </asp:WebPartZone>     
    
</asp:Content> 

<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone runat="server" ID="WebPartZone2">
        <ZoneTemplate>
            
            <uc2:ParameterDetail ID="ParameterDetail1" runat="server" />
 
        </ZoneTemplate>
    </asp:WebPartZone>   
   
</asp:Content>
