<%@ Page Language="C#" AutoEventWireup="true" CodeFile="ProjectsHelperManagement.aspx.cs"
    Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProjectHelperManagement"
    EnableViewState="true" %>

<%@ Register Src="~/Modules/Projects/Controls/ProjectHelperManagement.ascx" TagName="ProjectHelperManagement"
    TagPrefix="uc4" %>
<%@ Register Assembly="CustomControls" Namespace="CustomControls.Controls" TagPrefix="CustomControls" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <script language="javascript" src="../../../Scripts/FormatControl.js"></script>
</head>
<body style="font-size :100%">
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="Pnl" runat="server" Style="z-index: 100; left: 0px; position: absolute;
        top: 0px">
        <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
                <uc4:ProjectHelperManagement ID="ProjectHelperManagement1" runat="server"></uc4:ProjectHelperManagement>
            </ZoneTemplate>
        </asp:WebPartZone>
    </asp:Panel>
    </div>
    </form>
</body>
</html>
