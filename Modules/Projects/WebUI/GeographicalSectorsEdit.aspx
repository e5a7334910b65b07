<%@ Page Language="C#" AutoEventWireup="true" CodeFile="GeographicalSectorsEdit.aspx.cs"
    Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_GeographicalSectorsEdit" %>
<%@ Register Src="../Controls/GeographicalSectorEdit.ascx" TagName="GeographicalSectorEdit" TagPrefix="uc1" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title></title>
</head>
<body>
    <form id="form1" runat="server">
    <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
    <div>
    <asp:Panel ID="PnlEdit" runat="server" Style="z-index: 100; left: 0px; position: absolute;
        top: 0px">        
        <asp:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate> 
                 <uc1:GeographicalSectorEdit ID="GeographicalSectorEdit1" runat="server" />
            </ZoneTemplate> 
        </asp:WebPartZone>
    </asp:Panel>
    </div>
    </form>
</body>
</html>
