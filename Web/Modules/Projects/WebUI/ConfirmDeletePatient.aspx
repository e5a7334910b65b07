<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ConfirmDeletePatient" %>
<%@ Register Src="~/Modules/Projects/Controls/ConfirmDeletePatient.ascx" TagName="ConfirmDeletePatient" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Projects/Controls/PatientAdvancedParameter.ascx" TagName="PatientAdvancedParameter" TagPrefix="uc2" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
                <asp:WebPartManager ID="WebPartManager1" runat="server"> </asp:WebPartManager>
                <asp:WebPartZone ID="Wpz1" runat="server">
                    <ZoneTemplate>
                       
                        <uc1:ConfirmDeletePatient ID="ConfirmDeletePatient1" runat="server" />
                       
                    </ZoneTemplate>
                </asp:WebPartZone>
    </div>
    </form>
</body>
</html>
