<%@ Control Language="C#" AutoEventWireup="true" CodeBehind="ProjectFormsDep.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProjectFormsDep" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<asp:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
 </asp:Panel>
<anthem:Panel ID="PnlDep" runat="server" Height="100px" HorizontalAlign="Left" Width="320px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td style="font-size: 9px; width: 320px; font-family: Verdana; height:100px" valign="middle">
                <anthem:Label ID="LblDep" runat="server" AutoUpdateAfterCallBack="true" Text=""></anthem:Label>
            </td>
        </tr>
    </table>
</anthem:Panel>
<asp:Panel ID="PnlDetail" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
 </asp:Panel>
