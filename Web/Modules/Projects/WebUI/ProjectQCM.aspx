<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProjectQCM" %>

<%@ Register Src="~/Modules/Projects/Controls/Questionnaires/Questionnaire.ascx"
    TagName="questionnaire" TagPrefix="uc5" %>
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <script language="javascript" src="../../../Scripts/FormatControl.js"></script>
</head>
<body style="background-color: #dec0a0" >
    <form id="form1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
                <uc5:questionnaire ID="Questionnaire1" runat="server">
                </uc5:questionnaire>
            </ZoneTemplate>
        </asp:WebPartZone>
    </form>
</body>
</html>
