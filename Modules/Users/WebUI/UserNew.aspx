<%@ Page Language="C#" CodeFile="UserNew.aspx.cs" Inherits="Modules.Users.WebUI.Modules_Users_WebUI_UserNew" %>
<%@ Register src="../Controls/UserNew.ascx" tagname="UserNew" tagprefix="uc1" %>
<%@ OutputCache Location="None" %>

<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title><%=Resources.Messages.PageTitle_LblAddUser %></title>
</head>
<body>
    <form id="form1" runat="server" >
        <asp:Panel ID="PnlUserNew" runat="server">
            <asp:WebPartManager ID="WebPartManager1" runat="server">
            </asp:WebPartManager>
                <asp:WebPartZone ID="WebPartZone1" runat="server" ApplyStyleSheetSkin="True">
                    <ZoneTemplate><uc1:UserNew ID="UserNew1" runat="server" /></ZoneTemplate>
                </asp:WebPartZone>
        </asp:Panel>
    </form>
</body>
</html>
