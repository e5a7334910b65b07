<%@ Page Language="C#" AutoEventWireup="true" CodeFile="PatientAdvancedParameter.aspx.cs" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_PatientAdvancedParameter" %>

<%@ Register Src="../Controls/PatientAdvancedParameter.ascx" TagName="PatientAdvancedParameter" TagPrefix="uc1" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameter"  runat="server" Style="z-index: 100; left: 0px;
                position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
            <uc1:PatientAdvancedParameter ID="PatientAdvancedParameter1" runat="server" />
            
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
