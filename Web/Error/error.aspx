<%@ Page Language="C#" AutoEventWireup="true" Inherits="Error.error" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<html>
<head id="Head1" runat="server"><title>Error</title></head>
<body>
<form id="form1" runat="server" action="/CallCenter/Error/error.aspx">
    <asp:Panel ID="PnlError" runat="server" SkinID="PnlWebPartDetail">
        <asp:TextBox ID="TxtError" runat="server" TextMode="MultiLine" ReadOnly="true" Rows="20" Columns="100"></asp:TextBox>
        <anthem:Panel ID="Panel1" runat="server">
            <anthem:ImageButton ID="ImgBtnMail" runat="server" SkinID="ImgBtnMail" OnClick="ImgBtnMail_Click" />
            <asp:ImageButton ID="ImgBtnPrint" runat="server" SkinID="ImgBtnPrint" OnClick="ImgBtnPrint_Click" />
            <asp:ImageButton ID="ImgBtnPrevious" runat="server" SkinID="ImgBtnPrevious" OnClick="ImgBtnPrevious_Click" />
        </anthem:Panel>
    </asp:Panel>
</form>
</body>
</html>
