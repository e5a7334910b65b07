<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_QuestionLibraryNew" %>

<%@ Register src="../Controls/QuestionLibraryNew.ascx" tagname="QuestionLibraryNew" tagprefix="uc4" %>
<html xmlns="http://www.w3.org/1999/xhtml" >
<head id="Head1" runat="server">
    <title></title>
    <script language="javascript" src="../../../Scripts/FormatControl.js"></script>
    
</head>
<body style="">
    <form id="form1" runat="server">
    <div>
    <asp:Panel ID="PnlParameterEdit" runat="server" Style="z-index: 100; left: 0px;
                position: absolute; top: 0px">
      <asp:WebPartManager ID="WebPartManager1" runat="server">
    </asp:WebPartManager>
        <asp:WebPartZone ID="WebPartZone1" runat="server">
                <ZoneTemplate>
             <uc4:QuestionLibraryNew ID="QuestionLibraryNew1" runat="server" />
            </ZoneTemplate>
            </asp:WebPartZone>
        </asp:Panel>
    </div>
    </form>
</body>
</html>
