<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_AreaRank" %>
<%@ Register Src="~/Modules/Projects/Controls/Questionnaires/AreaRank.ascx" TagName="AreaRank" TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server"><title>Untitled Page</title>
    <script language="javascript" src="../../../Scripts/FormatControl.js"></script>
</head>
<body class="ScrollBarColors" onunload="window.opener.location=window.opener.location">
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlActionEdit" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px">
        <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:AreaRank ID="AreaRank1" runat="server" />
           
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
