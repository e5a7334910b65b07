<%@ Page Language="C#" Inherits="Modules.Users.WebUI.Modules_Users_WebUI_UserEdit" %>

<%@ Register Src="../Controls/UserEdit.ascx" TagName="UserEdit" TagPrefix="uc1" %>

<html>
<head id="Head1" runat="server">
    <title>User Edit</title>
</head>
<body>
    <form id="form1" runat="server" method="post">
        <asp:Panel ID="PnlUserEdit" runat="server" Style="z-index: 100; left: 2px; 
            position: absolute; top: 2px">
            <asp:WebPartManager ID="WebPartManager1" runat="server">
            </asp:WebPartManager>
                <asp:WebPartZone ID="WebPartZone1" runat="server" ApplyStyleSheetSkin="True">
                    <ZoneTemplate><uc1:UserEdit ID="UserEdit1" runat="server" /></ZoneTemplate>
                </asp:WebPartZone>
                
            
        </asp:Panel>
    </form>
</body>
</html>
