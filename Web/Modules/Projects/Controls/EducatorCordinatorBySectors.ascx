<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_EducatorCordinatorBySectors" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<asp:Panel ID="PnlAuthorization" runat="server" SkinID="PnlMenu" Height="25px" Width="640px">
    <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
</asp:Panel>
<asp:Panel ID="PnlBody" runat="server" Width="640px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td colspan="3"><anthem:DropDownList ID="DrpFunction" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="250px" OnSelectedIndexChanged="DrpFunction_SelectedIndexChanged" /></td>
        </tr>
        <tr>
            <td rowspan="3" valign="top">
                <anthem:ListBox ID="lstIntervening" runat="server" SkinID="LstStandard" Width="250px" Height="330px" SelectionMode="Multiple" />
            </td>
            <td align="center" valign="middle">
                <anthem:ImageButton ID="ImgBtnCordinatoorSelectDroite" runat="server" SkinID="ImgBtnSelectDroite" OnClick="ImgBtnCordinatoorSelectDroite_Click" /><br />
                <anthem:ImageButton ID="ImgBtnCordinatoorSelectGauche" runat="server" SkinID="ImgBtnSelectGauche" OnClick="ImgBtnCordinatoorSelectGauche_Click" />
            </td>
            <td valign="top">
                <anthem:Label ID="LblCoordinator" runat="server" SkinID="LblDetailTitle" /><br />
                <anthem:ListBox ID="LstCoordinator" runat="server" SkinID="LstStandard" Width="250px" Height="140px" SelectionMode="Multiple" />
            </td>
        </tr>
        <tr>
            <td align="center" valign="middle">
                <anthem:ImageButton ID="ImgBtnEducatorSelectDroite" runat="server" SkinID="ImgBtnSelectDroite" OnClick="ImgBtnEducatorSelectDroite_Click" /><br />
                <anthem:ImageButton ID="ImgBtnEducatorSelectGauche" runat="server" SkinID="ImgBtnSelectGauche" OnClick="ImgBtnEducatorSelectGauche_Click" />
            </td>
            <td valign="top">
                <anthem:Label ID="LblEducator" runat="server" SkinID="LblDetailTitle" /><br />
                <anthem:ListBox ID="LstEducator" runat="server" SkinID="LstStandard" Width="250px" Height="140px" SelectionMode="Multiple" />
            </td>
        </tr>
    </table>
</asp:Panel>
<anthem:Panel ID="PnlDetail" runat="server" Width="640px">
    <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
</anthem:Panel>
