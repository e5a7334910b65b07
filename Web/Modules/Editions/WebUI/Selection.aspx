<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_Selection" %>
<%@ Register Src="~/Modules/Editions/Controls/Selection.ascx" TagName="Selection" TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlSelection" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:Selection ID="Selection1" runat="server" />
        </ZoneTemplate>
        </asp:WebPartZone>
    </asp:Panel>
    </div>
    </form>
</body>
</html>
