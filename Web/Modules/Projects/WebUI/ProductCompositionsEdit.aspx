<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProductCompositionsEdit" %>

<%@ Register Src="~/Modules/Projects/Controls/ProductCompositionsEdit.ascx" TagName="ProductCompositionsEdit"
    TagPrefix="uc4" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
</head>
<body>
    <form id="form1" runat="server">
    <asp:Panel ID="Pnl" runat="server" Style="z-index: 100; left: 0px; position: absolute;
        top: 0px">
        <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
                <uc4:ProductCompositionsEdit ID="ProductCompositionsEdit1" runat="server"></uc4:ProductCompositionsEdit>
            </ZoneTemplate>
        </asp:WebPartZone>
    </asp:Panel>
    </form>
</body>
</html>
