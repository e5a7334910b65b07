<%@ Page Language="C#" AutoEventWireup="true" MasterPageFile="~/Masters/Administration/SingleColumn.master" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_TraceManagement" Title="Untitled Page" %>
<%@ Register Src="../Controls/TraceManagement.ascx" TagName="TraceManagement" TagPrefix="uc1" %>


<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
    
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>

    <asp:WebPartZone runat="server" ID="WebPartZone1">
        <ZoneTemplate>
            
     <uc1:TraceManagement ID="TraceManagement1" runat="server" />
 
        </ZoneTemplate>
    </asp:WebPartZone>     
    
</asp:Content>
