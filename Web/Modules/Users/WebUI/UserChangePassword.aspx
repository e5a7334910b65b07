<%@ Page Language="C#" %>
<%@ Register Src="../Controls/UserChangePassword.ascx" TagName="UserChangePassword" TagPrefix="uc1" %>
<%-- Option popup for the password (exists in no form; written in its plainest working form,
     as UserTheme.aspx and UserLanlguage.aspx hold their controls). --%>
<html>
<head id="Head1" runat="server">
    <title>Option</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:Panel ID="PnlOption" runat="server" Style="z-index: 100; left: 2px; position: absolute; top: 2px">
            <uc1:UserChangePassword ID="UserChangePassword1" runat="server" />
        </asp:Panel>
    </form>
</body>
</html>
