<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_CallCenterExceptionalView" %>

<%@ Register Src="~/Modules/Projects/Controls/FormulaireExceptional/CallCenterExceptionalView.ascx" TagName="CallCenterExceptionalView"
    TagPrefix="uc4" %>

<html xmlns="http://www.w3.org/1999/xhtml" >

<head id="Head1" runat="server"><title>Untitled Page</title>
    <script language="javascript" src="../../../Scripts/FormatControl.js"></script>
</head>
<body style="font-size :100%">
<form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc4:CallCenterExceptionalView ID="CallCenterExceptionalView1" runat="server"></uc4:CallCenterExceptionalView>
            
        </ZoneTemplate>
    </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
