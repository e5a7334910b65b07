<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProductCompositionsNew" %>

<%@ Register Src="~/Modules/Projects/Controls/ProductCompositionsNew.ascx" TagName="ProductCompositionsNew"
    TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <title></title>
</head>
<body>
    <form id="form1" runat="server">
   
    <div>
    <asp:Panel ID="Pnl" Style="z-index: 100; left: 0px;position: absolute; top: 0px" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:ProductCompositionsNew id="ProductCompositionsNew1" runat="server">
            </uc1:ProductCompositionsNew>
            
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
