<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Parameters_Controls_InterveningNew" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<asp:Panel ID="PnlNewIntervening" runat="server">
<asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left">
<asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
<asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" CausesValidation="false" />
</asp:Panel>
<asp:Panel ID="PnlIntervening1" runat="server" SkinID="PnlWebPartDetail">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr><td><asp:Label ID="LblName" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtName" runat="server" SkinID="TxtStandard"></asp:TextBox><asp:RequiredFieldValidator ID="RV1" runat="server" ControlToValidate="TxtName" ErrorMessage="*"></asp:RequiredFieldValidator></td><td><asp:Image ID="ImgIntervening" runat="server" Visible="false" /></td></tr>
        <tr><td><asp:Label ID="LblFirstName" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtFirstName" runat="server" SkinID="TxtStandard"></asp:TextBox><asp:RequiredFieldValidator ID="RV2" runat="server" ControlToValidate="TxtFirstName" ErrorMessage="*"></asp:RequiredFieldValidator></td></tr>
        <tr><td><asp:Label ID="LblFunction" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:DropDownList ID="DrpFunction" runat="server" SkinID="DrpStandard" AutoPostBack="true" OnSelectedIndexChanged="DrpFunction_SelectedIndexChanged"></asp:DropDownList></td></tr>
        <tr><td><asp:Label ID="LblSpeciality" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:DropDownList ID="DrpSpeciality" runat="server" SkinID="DrpStandard" AutoPostBack="true" OnSelectedIndexChanged="DrpSpeciality_SelectedIndexChanged"></asp:DropDownList></td></tr>
        <tr><td><asp:Label ID="LblType" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:DropDownList ID="DrpType" runat="server" SkinID="DrpStandard"></asp:DropDownList></td></tr>
        <tr><td><asp:Label ID="LblConfidentInfo" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtConfidentInfo" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblPhone" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtPhone" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblComment" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtComment" runat="server" SkinID="TxtStandard" TextMode="MultiLine"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblImage" runat="server" SkinID="LblStandard"></asp:Label></td><td><anthem:FileUpload ID="Upload" runat="server" /></td></tr>
        <tr><td><asp:Label ID="LblGeographicalSector" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:DropDownList ID="DrpGeographicalSector" runat="server" SkinID="DrpStandard"></asp:DropDownList></td></tr>
        <tr><td><asp:Label ID="LblAdress" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtAdress" runat="server" SkinID="TxtStandard" TextMode="MultiLine"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblCountry" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtCountry" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblGovernorship" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtGovernorship" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblCity" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtCity" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblPostalCode" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtPostalCode" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblFax" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtFax" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblEmail" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtEmail" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblWebSite" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtWebSite" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
    </table>
</asp:Panel>
<asp:Panel ID="PnlDetail" runat="server" SkinID="PnlMenu">
<asp:Label ID="LblDetail" runat="server" SkinID="LblStandard"></asp:Label>
</asp:Panel>
</asp:Panel>
<asp:Panel ID="PnlNewReferenciel" runat="server" Visible="false">
<asp:Panel ID="PnlReferencielMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left">
<asp:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnReferencielSave_Click" />
<asp:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnReferencielCancel_Click" CausesValidation="false" />
</asp:Panel>
<asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr><td><asp:Label ID="LblTitle" runat="server" SkinID="LblStandard"></asp:Label></td></tr>
        <tr><td><asp:Label ID="LblLabel" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard"></asp:TextBox><asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" ErrorMessage="*"></asp:RequiredFieldValidator></td></tr>
    </table>
</asp:Panel>
<asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlMenu">
<asp:Label ID="LblDetailReferenciel" runat="server" SkinID="LblStandard"></asp:Label>
</asp:Panel>
</asp:Panel>
