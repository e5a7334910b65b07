<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProjectFormsDep" %>
<%@ Register Src="~/Modules/Projects/Controls/ProjectFormsDep.ascx" TagName="ProjectFormsDep" TagPrefix="uc1" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server"><title></title></head>
<body>
    <form id="form1" runat="server">
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px">
        <asp:WebPartManager ID="WebPartManager1" runat="server" />
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
                <uc1:ProjectFormsDep ID="ProjectFormsDep1" runat="server" />
            </ZoneTemplate>
        </asp:WebPartZone>
    </asp:Panel>
    </form>
</body>
</html>
