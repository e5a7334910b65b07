<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_ReferenceNew" %>
<%@ Register Src="~/Modules/Commun/Controls/ReferenceNew.ascx" TagName="ReferenceNew" TagPrefix="uc4" %>

<html xmlns="http://www.w3.org/1999/xhtml" >
<head runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">

    <div>
      <asp:Panel ID="PnlParameterNew" runat="server" style="z-index: 100; left: 0px;
            position: absolute; top: 0px">
          <asp:WebPartManager ID="WebPartManager1" runat="server">
            </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
                <ZoneTemplate>
            <uc4:ReferenceNew ID="ReferenceNew1" runat="server" />
        </ZoneTemplate>
            </asp:WebPartZone>
        </asp:Panel> 
    </div>
    </form>
</body>
</html>
