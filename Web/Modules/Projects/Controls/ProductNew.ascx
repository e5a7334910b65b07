<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProductNew" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<anthem:Panel ID="PnlNewProduct" runat="server" Height="300px" Width="320px">
<anthem:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
 </anthem:Panel>
<anthem:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Height="375px" Width="320px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td colspan="2">
                <anthem:Label ID="LblProductCode" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text=""></anthem:Label><br />
                <anthem:TextBox ID="TxtProductCode" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" MaxLength="50" Width="220px"></anthem:TextBox><span style="color: #ff0000">*</span>
                <anthem:RequiredFieldValidator ID="Val1" runat="server" ControlToValidate="TxtProductCode" EnableClientScript="false"></anthem:RequiredFieldValidator>
            </td>
        </tr>
         <tr>
             <td colspan="2">
                <anthem:Label ID="LblProductLabel" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True"></anthem:Label><br />
                <anthem:TextBox ID="TxtProductLabel" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" MaxLength="100" Width="220px"></anthem:TextBox><span style="color: #ff0000">*</span>
                <anthem:RequiredFieldValidator ID="Val2" runat="server" ControlToValidate="TxtProductLabel" EnableClientScript="false"></anthem:RequiredFieldValidator>
             </td>
        </tr>
        <tr>
            <td colspan="2">
                <anthem:Label ID="LblChimical" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text=""></anthem:Label><br />
                <anthem:DropDownList ID="DrpChimical" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Width="220px" AutoCallBack="true" OnSelectedIndexChanged="DrpChimical_SelectedIndexChanged"></anthem:DropDownList></td>
        </tr>
        <tr>
            <td colspan="2">
                <anthem:Label ID="LblLaboratory" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text=""></anthem:Label><br />
                <anthem:DropDownList ID="DrpLaboratory" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Width="220px" AutoCallBack="true" OnSelectedIndexChanged="DrpLaboratory_SelectedIndexChanged"></anthem:DropDownList></td>
        </tr>
        <tr>
            <td colspan="2">
                <anthem:Label ID="LblTherapeuticClass1" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text=""></anthem:Label><br />
                <anthem:DropDownList ID="DrpTherapeuticClass1" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Width="220px" AutoCallBack="true" OnSelectedIndexChanged="DrpTherapeuticClass1_SelectedIndexChanged"></anthem:DropDownList></td>
        </tr>
        <tr>
            <td colspan="2">
                <anthem:Label ID="LblTherapeuticClass2" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text=""></anthem:Label><br />
                <anthem:DropDownList ID="DrpTherapeuticClass2" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Width="220px" AutoCallBack="true" OnSelectedIndexChanged="DrpTherapeuticClass2_SelectedIndexChanged"></anthem:DropDownList></td>
        </tr>
        <tr>
            <td colspan="2">
                <anthem:CheckBox ID="ChkCompetitor" runat="server" AutoUpdateAfterCallBack="true" Font-Names="Verdana" Font-Size="11px" Text="Competitor" TextAlign="Left" /></td>
        </tr>
        <tr>
            <td colspan="2" style="height: 19px">
                <anthem:CheckBox ID="ChkIsNotChoice" runat="server" AutoUpdateAfterCallBack="true" Font-Names="Verdana" Font-Size="11px" Text="IsNotChoice" TextAlign="Left" /></td>
        </tr>
        <tr>
        </tr>
    </table>
</anthem:Panel>
<asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <anthem:Label ID="LblDetail" runat="server" AutoUpdateAfterCallBack="true" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="true" Width="270px"></anthem:Label>
    </asp:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlNewReferenciel" runat="server" Height="450px" Visible="false" Width="320px">
    <asp:Panel ID="PnlReferencielMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <anthem:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnReferencielSave_Click" />
        <anthem:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnReferencielCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail" Height="373px" HorizontalAlign="Left" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="position: static; height: 102px">
            <tr>
                <td style="width: 297px;" valign="top">
                <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Bold="False" Text="Title"></anthem:Label>
                </td>
            </tr>
            <tr>
                <td style="width: 297px;" valign="top">
                    <asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label"></asp:Label><br />
                    <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" MaxLength="250" Width="260px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" EnableClientScript="false" ErrorMessage=""></asp:RequiredFieldValidator></td>
            </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
      <anthem:Label ID="LblDetailReferenciel" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="true" Width="270px"></anthem:Label></asp:Panel>
    </anthem:Panel>
