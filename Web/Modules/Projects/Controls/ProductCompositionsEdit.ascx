<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProductCompositionsEdit" %>
<asp:Panel ID="PnlNewProductComposition" runat="server" Width="320px">
    <asp:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
        <asp:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtn_mn_new" OnClick="ImgBtnNew_Click" />
        <asp:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
        <asp:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
        <asp:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
        <asp:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
        <asp:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
        <asp:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
    </asp:Panel>
    <asp:Panel ID="PnlProductComposition" runat="server" SkinID="PnlWebPartDetail" Height="450px" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0">
            <tr>
                <td valign="top">
                    <asp:Label ID="LblProduct" runat="server" SkinID="LblStandard" /><br />
                    <asp:DropDownList ID="DrpProduct" runat="server" SkinID="DrpStandard" Width="260px" />
                </td>
            </tr>
            <tr>
                <td valign="top">
                    <asp:Label ID="LblChimical" runat="server" SkinID="LblStandard" /><br />
                    <asp:DropDownList ID="DrpChimical" runat="server" SkinID="DrpStandard" Width="260px" AutoPostBack="true" OnSelectedIndexChanged="DrpChimical_SelectedIndexChanged" />
                </td>
            </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
    </asp:Panel>
</asp:Panel>
<asp:Panel ID="PnlNewReferenciel" runat="server" Height="450px" Visible="false" Width="320px">
    <asp:Panel ID="PnlReferencielMenu" runat="server" SkinID="PnlMenu" Height="20px" Width="320px">
        <asp:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnReferencielSave_Click" />
        <asp:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnReferencielCancel_Click" CausesValidation="false" />
    </asp:Panel>
    <asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail" Height="450px" Width="320px">
        <asp:Label ID="LblTitle" runat="server" SkinID="LblStandard" /><br />
        <asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" /><br />
        <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" Width="260px" /><span style="font-size: 12pt; color: red">*</span>
        <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" EnableClientScript="false" ErrorMessage="" />
    </asp:Panel>
    <asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetailReferenciel" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" />
    </asp:Panel>
</asp:Panel>
