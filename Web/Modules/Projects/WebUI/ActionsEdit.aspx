<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ActionsEdit" %>
<%@ Register Src="~/Modules/Projects/Controls/ActionEdit.ascx" TagName="ActionEdit" TagPrefix="uc1" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server" id="Head1">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server" />
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:ActionEdit ID="ActionEdit1" runat="server" />
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
