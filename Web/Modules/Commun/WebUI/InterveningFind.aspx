<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Parameters_WebUI_InterveningFind" %>
<%@ Register Src="~/Modules/Commun/Controls/InterveningFind.ascx" TagName="InterveningFind" TagPrefix="uc3" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Untitled Page</title>
</head>
<body onkeydown="javascript:if((window.event.keyCode == 116)||(window.event.keyCode == 114)){window.event.keyCode=0;window.event.returnValue = false;return false;}" topmargin="0" leftmargin="0" oncontextmenu="return false;" bgcolor="#B1CADA" >
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" style="z-index: 100; left: 0px;position: absolute; top: 0px">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
            </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
                <ZoneTemplate>
            <uc3:InterveningFind ID="InterveningFind1" runat="server" />
             
        </ZoneTemplate>
            </asp:WebPartZone>
    </asp:Panel>
    </div>
    </form>
</body>
</html>
