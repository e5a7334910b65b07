<%@ Page Language="C#" AutoEventWireup="true" Inherits="Error.Error_MedicallError" %>
<html>
<head id="Head1" runat="server"><title>Error</title></head>
<body>
<form id="form1" runat="server">
    <asp:Panel ID="PnlError" runat="server" SkinID="PnlWebPartDetail">
        <asp:TextBox ID="TxtError" runat="server" TextMode="MultiLine" ReadOnly="true" Rows="20" Columns="100"></asp:TextBox>
    </asp:Panel>
</form>
</body>
</html>
