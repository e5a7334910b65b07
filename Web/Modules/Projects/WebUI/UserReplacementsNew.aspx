<%@ Page Language="C#" AutoEventWireup="true" EnableEventValidation="false" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_UserReplacementsNew"  %>
<%@ Register Src="~/Modules/Projects/Controls/UserReplacementsNew.ascx" TagName="UserReplacementsNew" TagPrefix="asp" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlNew" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px" ApplyStyleSheetSkin="True">
    <asp:WebPartManager ID="WebPartManager1" runat="server" />
        <asp:WebPartZone ID="WebPartZone1" runat="server" ApplyStyleSheetSkin="True">
            <ZoneTemplate>
            <asp:UserReplacementsNew ID="UserReplacementsNew1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
