<%@ Page Language="C#" AutoEventWireup="true" %>
<%@ Register Src="~/Modules/Messages/Controls/MessageRequiredQuestionsAlert.ascx" TagName="MessageRequiredQuestionsAlert" TagPrefix="uc1" %>
<html>
<head id="Head1" runat="server"><title></title></head>
<body>
<form id="form1" runat="server">
    <uc1:MessageRequiredQuestionsAlert ID="MessageRequiredQuestionsAlert1" runat="server" />
</form>
</body>
</html>
