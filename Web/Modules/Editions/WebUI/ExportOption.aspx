<%@ Page Language="C#" AutoEventWireup="true"
    Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_ExportOption" %>
<%@ Register Src="../Controls/ExportOption.ascx" TagName="ExportOption" TagPrefix="uc1" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
</head>
<body>
    <form id="form1" runat="server">
        <asp:WebPartManager ID="WebPartManager1" runat="server">
        </asp:WebPartManager>
        <asp:WebPartZone ID="Wpz1" runat="server">
            <ZoneTemplate>
                <uc1:ExportOption ID="ExportOption1" runat="server" />
            </ZoneTemplate>
        </asp:WebPartZone>
    </form>
</body>
</html>
