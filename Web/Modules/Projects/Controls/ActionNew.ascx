<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ActionNew" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<asp:Panel ID="PnlProduct" runat="server" Width="320px">
    <asp:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" CausesValidation="false" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0">
            <tr><td><asp:Label ID="LblTimingMode" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:DropDownList ID="DrpTimingMode" runat="server" SkinID="DrpStandard" Width="300px" AutoPostBack="true" OnSelectedIndexChanged="DrpTimingMode_SelectedIndexChanged" /></td></tr>
            <tr><td><asp:Label ID="LblActionLabel" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:TextBox ID="TxtActionLabel" runat="server" SkinID="TxtStandard" Width="280px" MaxLength="100" />
                <asp:RequiredFieldValidator ID="Val1" runat="server" ControlToValidate="TxtActionLabel" EnableClientScript="false" Text="*" /></td></tr>
            <tr><td><asp:Label ID="LblRoleSource" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:DropDownList ID="DrpRoleSource" runat="server" SkinID="DrpStandard" Width="300px" /></td></tr>
            <tr><td><asp:Label ID="LblRoleDestination" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:DropDownList ID="DrpRoleDestination" runat="server" SkinID="DrpStandard" Width="300px" /></td></tr>
            <tr><td><asp:Label ID="LblTimingDeadLine" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:TextBox ID="TxtTimingDeadLine" runat="server" SkinID="TxtStandard" Width="80px" /></td></tr>
            <tr><td><asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:TextBox ID="TxtComment" runat="server" SkinID="TxtStandard" TextMode="MultiLine" Width="300px" Height="60px" /></td></tr>
            <tr><td><anthem:CheckBox ID="ChkActive" runat="server" Checked="true" />
                <anthem:CheckBox ID="ChkEchantillonFlag" runat="server" /></td></tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
    </asp:Panel>
</asp:Panel>
