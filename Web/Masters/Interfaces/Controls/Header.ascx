<%@ Control Language="C#" AutoEventWireup="true" Inherits="Masters.Interfaces.Controls.Masters_Interfaces_Controls_Header" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<table width="100%" border="0" cellpadding="0" cellspacing="0">
<tr>
  <td style="height: 57px">
    <table class="headerResource11" width="100%" cellpadding="0" cellspacing="0" border="0">
      <tr>
        <td width="90%" align="left" valign="middle" style="padding-left: 5px">
          <skm:Menu ID="MnuInterfaces" runat="server" />
        </td>
        <td width="10%" align="right" class="ImageStyle1" valign="top" nowrap>
          <anthem:ImageButton ID="ImgBtnDoc" runat="server" SkinID="ImgBtnDoc" OnClick="ImgBtnDoc_Click" />
          <anthem:ImageButton ID="ImgBtnEvent" runat="server" SkinID="ImgBtnEvent" OnClick="ImgBtnEvent_Click" />
          <anthem:ImageButton ID="ImgBtnTheme" runat="server" SkinID="ImgBtnTheme" OnClick="ImgBtnTheme_Click" />
          <anthem:ImageButton ID="ImgBtnMail" runat="server" SkinID="ImgBtnMailWhite" OnClick="ImgBtnMail_Click" />
          <anthem:ImageButton ID="ImgBtnOutlook" runat="server" SkinID="ImgBtnOutlook" OnClick="ImgBtnOutlook_Click" />
          <anthem:ImageButton ID="ImgBtnCalc" runat="server" SkinID="ImgBtnCalc" OnClick="ImgBtnCalc_Click" />
          <anthem:ImageButton ID="ImgBtnAganda" runat="server" SkinID="ImgBtnAganda" OnClick="ImgBtnAganda_Click" />
          <asp:ImageButton ID="ImgBtnLogout" runat="server" SkinID="ImgBtnLogout" OnClick="LgnStatut_LoggingOut" />
          <asp:ImageButton ID="ImgBtnHome" runat="server" SkinID="ImgBtnHome" OnClick="ImgBtnHome_Click" />&nbsp;
        </td>
      </tr>
    </table>
  </td>
</tr>
</table>
