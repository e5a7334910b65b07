<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_AddressEdit" %>
<asp:Panel ID="PnlEdit" runat="server">
<asp:Panel ID="PnlEditMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left">
<asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
<asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" CausesValidation="false" />
<asp:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtn_mn_delete" OnClick="ImgBtnDelete_Click" CausesValidation="false" />
</asp:Panel>
    <table border="0" cellpadding="0" cellspacing="0">
        <tr><td><asp:Label ID="lblCorporateName" runat="server" SkinID="LblDetailTitle"></asp:Label></td></tr>
        <tr><td><asp:Label ID="LblAdress" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtAdress" runat="server" SkinID="TxtStandard" TextMode="MultiLine"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblCountry" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtCountry" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblGovernorship" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtGovernorship" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblCity" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtCity" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblPostalCode" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtPostalCode" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblPhone" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtPhone" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblFax" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtFax" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblEmail" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtEmail" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblWebSite" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtWebSite" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblGeographicalSector" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:DropDownList ID="DrpGeographicalSector" runat="server" SkinID="DrpStandard" AutoPostBack="true" OnSelectedIndexChanged="DrpGeographicalSector_SelectedIndexChanged"></asp:DropDownList></td></tr>
    </table>
<asp:Panel ID="PnlDetailMenu" runat="server" SkinID="PnlMenu">
<asp:Label ID="LblDetail" runat="server" SkinID="LblStandard"></asp:Label>
</asp:Panel>
</asp:Panel>
<asp:Panel ID="PnlEditGeographicalSector" runat="server" Visible="false">
<asp:Panel ID="PnlSectorMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left">
<asp:ImageButton ID="ImgBtnSaveGeographicalSector" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSaveGeographicalSector_Click" />
<asp:ImageButton ID="ImgBtnCancelGeographicalSector" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCanceGeographicalSector_Click" CausesValidation="false" />
</asp:Panel>
    <table border="0" cellpadding="0" cellspacing="0">
        <tr><td><asp:Label ID="LblCode" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtCode" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblLabel" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblIMS" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtIMS" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
        <tr><td><asp:Label ID="LblETMS" runat="server" SkinID="LblStandard"></asp:Label></td><td><asp:TextBox ID="TxtETMS" runat="server" SkinID="TxtStandard"></asp:TextBox></td></tr>
    </table>
<asp:Panel ID="PnlSectorDetailMenu" runat="server" SkinID="PnlMenu">
<asp:Label ID="LblDetailGeographicalSector" runat="server" SkinID="LblStandard"></asp:Label>
</asp:Panel>
</asp:Panel>
