<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_ReferencielNew" %>

<%@ Register Src="../Controls/ReferencielNew.ascx" TagName="ReferencielNew" TagPrefix="uc1" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:Panel ID="PnlNewReferenciel" runat="server" style="z-index: 100; left: 0px;position: absolute; top: 0px">
        <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
             <uc1:ReferencielNew ID="ReferencielNew1" runat="server" />
        </ZoneTemplate>
        </asp:WebPartZone>
        </asp:Panel>
    </form>
</body>
</html>
