<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProductsEdit" %>

<%@ Register Src="~/Modules/Projects/Controls/ProductEdit.ascx" TagName="ProductEdit"
    TagPrefix="uc4" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
</head>
<body>
    <form id="form1" runat="server">
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px; position: absolute;
        top: 0px">
        <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
                <uc4:ProductEdit ID="ProductEdit1" runat="server"></uc4:ProductEdit>
            </ZoneTemplate>
        </asp:WebPartZone>
    </asp:Panel>
    </form>
</body>
</html>
