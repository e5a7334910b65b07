<%@ Page Language="C#"  AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ToolBoxDocumentManagenet" %>
<%@ Register Src="../Controls/ToolBoxDocumentManagenet.ascx" TagName="ToolBoxDocumentManagenet"
    TagPrefix="uc1" %>
<%@ Import Namespace="Resources" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server" id="Head1"><title></title></head>
<body class="bodyStyle">
   
    <form id="form1" runat="server">
   
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" style="z-index: 100; left: 0px;position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:ToolBoxDocumentManagenet ID="ToolBoxDocumentManagenet1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
