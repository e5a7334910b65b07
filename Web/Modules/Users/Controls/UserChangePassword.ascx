<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Users.Controls.Modules_Users_Controls_UserChangePassword" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="ski" %>

<asp:Panel ID="PnlMenu" runat="server">
    <ski:Menu ID="MnuOption" OnMenuItemClick="MnuOption_MenuItemClick"  runat="server"
        CssClass="MnuRootStyle" DefaultHighlightStyle="background-color : #8E9A65" DefaultNormalStyle="background-color : #D7E9B3">
    </ski:Menu>
</asp:Panel>
<table border="0" cellpadding="0" cellspacing="0">
  <tr>
      <td valign="top" style="height:100%">            
            <asp:Panel ID="PnlChangePassword" runat="server" Width="347px">
                <asp:ChangePassword ID="ChangePassword" SkinID="ChangeIntervening"  CssClass="TxtStandard"
                    runat="server">                   
               </asp:ChangePassword>
           </asp:Panel> 
      </td>
  </tr>
</table>
