<%@ Control Language="C#" AutoEventWireup="true" Inherits="Masters.Interfaces.Controls.Masters_Interfaces_Controls_Footer" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<table width="100%" cellpadding="1" cellspacing="0" border="0">
  <tr>
    <td align="right" class="app_en_ligne_text" valign="middle" style="width:300px">
      <anthem:Label ID="LblInstallationVersion" runat="server" SkinID="LblDetail" AutoUpdateAfterCallBack="true" />
    </td>
    <td valign="middle" class="Login_TxtStyle11" align="right" style="width:245px">
      <anthem:Label ID="LblTraitement" runat="server" SkinID="LblDetail" AutoUpdateAfterCallBack="true" />
    </td>
    <td style="width:10px"></td>
    <td align="right" class="Login_TxtStyle11" style="width:345px" valign="middle">
      <anthem:Label ID="LblDetailUser" runat="server" SkinID="LblDetail" AutoUpdateAfterCallBack="true" />
    </td>
  </tr>
</table>
