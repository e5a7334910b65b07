<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_InterveningEdit" %>
<%@ Register Src="../Controls/InterveningEdit.ascx" TagName="InterveningEdit" TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;
            position: absolute; top: 0px">
       <asp:WebPartManager ID="WebPartManager1" runat="server">
       </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:InterveningEdit ID="InterveningEdit1" runat="server" />
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
