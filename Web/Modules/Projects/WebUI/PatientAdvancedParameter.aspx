<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_PatientAdvancedParameter" %>
<%@ Register Src="~/Modules/Projects/Controls/PatientAdvancedParameter.ascx" TagName="PatientAdvancedParameter" TagPrefix="uc2" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameter" Style="z-index: 100; left: 0px;position: absolute; top: 0px" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server"> </asp:WebPartManager>
                <asp:WebPartZone ID="WebPartZone1" runat="server">
                    <ZoneTemplate>
                       
                        <uc2:PatientAdvancedParameter ID="PatientAdvancedParameter1" runat="server" />
                       
                    </ZoneTemplate>
                </asp:WebPartZone>
                </asp:Panel>
    </div>
    </form>
</body>
</html>
