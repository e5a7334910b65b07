<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_GeographicalSectorsEdit" %>
<%@ Register Src="~/Modules/Projects/Controls/GeographicalSectorEdit.ascx" TagName="GeographicalSectorEdit" TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server" id="Head1">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlEdit" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server" />
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:GeographicalSectorEdit ID="GeographicalSectorEdit1" runat="server" />
           
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
