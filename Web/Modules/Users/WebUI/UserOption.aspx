<%@ Page Language="C#" Inherits="Modules.Users.WebUI.Modules_Users_WebUI_UserOption" %>
<%@ Register src="../Controls/UserOption.ascx" tagname="UserOption" tagprefix="uc1" %>
<%@ Import Namespace="Resources" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Option</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:Panel ID="PnlOption" runat="server" style="z-index: 100; left: 2px; position: absolute; top: 2px">
            <uc1:UserOption ID="UserOption1" runat="server" />
           
        </asp:Panel>
    </form>
</body>
</html>
