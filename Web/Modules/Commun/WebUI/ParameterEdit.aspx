<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_ParameterEdit" %>

<%@ Register Src="~/Modules/Commun/Controls/ParameterEdit.ascx" TagName="ParameterEdit" TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;
            position: absolute; top: 0px">
        <uc1:ParameterEdit ID="ParameterEdit1" runat="server" />
        </asp:Panel>
    </div>
    </form>
</body>
</html>
