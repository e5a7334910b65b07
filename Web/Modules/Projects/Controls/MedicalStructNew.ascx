<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_MedicalStructNew" %>
<asp:Panel ID="PnlNewMedicalStruct" runat="server" Width="320px">
    <asp:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" CausesValidation="false" />
    </asp:Panel>
    <asp:Panel ID="PnlMedicalStruct" runat="server" SkinID="PnlWebPartDetail" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0">
            <tr><td>
                <asp:Label ID="LblCorporateName" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:TextBox ID="TxtCorporateName" runat="server" SkinID="TxtStandard" MaxLength="100" Width="260px" /><span style="color: #ff0000">*</span>
                <asp:RequiredFieldValidator ID="Val2" runat="server" ControlToValidate="TxtCorporateName" EnableClientScript="false" ErrorMessage="" />
            </td></tr>
            <tr><td>
                <asp:Label ID="LblStructType" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:DropDownList ID="DrpStructType" runat="server" SkinID="DrpStandard" Width="260px" AutoPostBack="true" OnSelectedIndexChanged="DrpStructType_SelectedIndexChanged" />
            </td></tr>
            <tr><td>
                <asp:Label ID="LblGeographicalSector" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:DropDownList ID="DrpGeographicalSector" runat="server" SkinID="DrpStandard" Width="260px" AutoPostBack="true" OnSelectedIndexChanged="DrpGeographicalSector_SelectedIndexChanged" />
            </td></tr>
            <tr><td>
                <asp:Label ID="LblConfidentInfo" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:TextBox ID="TxtConfidentInfo" runat="server" SkinID="TxtStandard" Width="260px" />
            </td></tr>
            <tr><td>
                <asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="True" /><br />
                <asp:TextBox ID="TxtComment" runat="server" SkinID="TxtStandard" TextMode="MultiLine" Width="260px" />
            </td></tr>
            <tr><td><asp:Label ID="LblAdress" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtAdress" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblCountry" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtCountry" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblGovernorship" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtGovernorship" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblCity" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtCity" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblPostalCode" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtPostalCode" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblPhone" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtPhone" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblFax" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtFax" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblEmail" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtEmail" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
            <tr><td><asp:Label ID="LblWebSite" runat="server" SkinID="LblStandard" /><br /><asp:TextBox ID="TxtWebSite" runat="server" SkinID="TxtStandard" Width="260px" /></td></tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
    </asp:Panel>
</asp:Panel>
<asp:Panel ID="PnlNewReferenciel" runat="server" Visible="false" Width="320px">
    <asp:Panel ID="PnlReferencielMenu" runat="server" SkinID="PnlMenu" Height="20px" Width="320px">
        <asp:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnReferencielSave_Click" />
        <asp:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnReferencielCancel_Click" CausesValidation="false" />
    </asp:Panel>
    <asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail" Width="320px">
        <asp:Label ID="LblTitle" runat="server" SkinID="LblStandard" /><br />
        <asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" /><br />
        <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" Width="260px" /><span style="color: red">*</span>
        <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" EnableClientScript="false" ErrorMessage="" />
    </asp:Panel>
    <asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetailReferenciel" runat="server" SkinID="LblStandard" />
    </asp:Panel>
</asp:Panel>
<asp:Panel ID="PnlNewGeographicalStruct" runat="server" Visible="false" Width="320px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" Width="320px">
        <asp:ImageButton ID="ImgBtnSaveGeographicalStruct" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSaveGeographicalStruct_Click" />
        <asp:ImageButton ID="ImgBtnCancelGeographicalStruct" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCanceGeographicalStruct_Click" CausesValidation="false" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Width="320px">
        <asp:Label ID="LblCode" runat="server" SkinID="LblStandard" /><br />
        <asp:TextBox ID="TxtCode" runat="server" SkinID="TxtStandard" Width="260px" /><span style="color: red">*</span>
        <asp:RequiredFieldValidator ID="RfvCode" runat="server" ControlToValidate="TxtCode" EnableClientScript="false" ErrorMessage="" /><br />
        <asp:Label ID="LblLabel1" runat="server" SkinID="LblStandard" /><br />
        <asp:TextBox ID="TxtLabel1" runat="server" SkinID="TxtStandard" Width="260px" /><span style="color: red">*</span>
        <asp:RequiredFieldValidator ID="RfvLabel" runat="server" ControlToValidate="TxtLabel1" EnableClientScript="false" ErrorMessage="" /><br />
        <asp:Label ID="LblIMS" runat="server" SkinID="LblStandard" /><br />
        <asp:TextBox ID="TxtIMS" runat="server" SkinID="TxtStandard" Width="260px" /><br />
        <asp:Label ID="LblETMS" runat="server" SkinID="LblStandard" /><br />
        <asp:TextBox ID="TxtETMS" runat="server" SkinID="TxtStandard" Width="260px" />
    </asp:Panel>
    <asp:Panel ID="PnlDetailGeographicalStruct" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetailGeographicalStruct" runat="server" SkinID="LblStandard" />
    </asp:Panel>
</asp:Panel>
