<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ArchivageList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenuProject" runat="server" SkinID="PnlMenu" Height="25px" Width="797px">
    <skm:Menu ID="MnuProject" runat="server" OnMenuItemClick="MnuProject_MenuItemClick" />
</anthem:Panel>
<table border="0" cellpadding="0" cellspacing="0" style="width: 797px">
    <tr>
        <td><anthem:Label ID="LblEnClosedProject" runat="server" SkinID="LblDetailTitle" /></td>
        <td></td>
        <td><anthem:Label ID="LblArchivedProject" runat="server" SkinID="LblDetailTitle" /></td>
    </tr>
    <tr>
        <td style="width: 370px">
            <anthem:ListBox ID="LstEnClosedProjecte" runat="server" SkinID="LstStandard" Width="360px" Height="400px" SelectionMode="Multiple" AutoCallBack="true" OnSelectedIndexChanged="LstEnClosedProjecte_SelectedIndexChanged" />
        </td>
        <td style="width: 50px" align="center" valign="middle">
            <anthem:ImageButton ID="ImgBtnSelectDroite" runat="server" SkinID="ImgBtnSelectDroite" OnClick="ImgBtnSelectDroite_Click" /><br />
            <anthem:ImageButton ID="ImgBtnSelectGauche" runat="server" SkinID="ImgBtnSelectGauche" OnClick="ImgBtnSelectGauche_Click" />
        </td>
        <td style="width: 370px">
            <anthem:ListBox ID="LstArchivedProject" runat="server" SkinID="LstStandard" Width="360px" Height="400px" SelectionMode="Multiple" AutoCallBack="true" OnSelectedIndexChanged="LstArchivedProject_SelectedIndexChanged" />
        </td>
    </tr>
</table>
