<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_Compositions" %>

<%@ Register src="../Controls/ProductComposition.ascx" tagname="ProductComposition" tagprefix="uc1" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <title>Untitled Page</title>
</head>
<body>
    <form id="form1" runat="server">
    <div>
     <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;
                position: absolute; top: 0px">
     <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
            <asp:WebPartZone ID="WebPartZone1" runat="server" BackColor="#F7F6F3" BorderColor="#CCCCCC"
                Font-Names="Verdana" Padding="6" Width="526px">

                <ZoneTemplate>
             
             <uc1:ProductComposition ID="ProductComposition1" runat="server" />
            
            </ZoneTemplate>
                <EmptyZoneTextStyle Font-Size="0.8em" />
            </asp:WebPartZone>
    </asp:Panel>
    </div>
    </form>
</body>
</html>
