<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_PatientRectifQuotas" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="cc1" %>
<asp:Panel ID="PnlEditPatient" runat="server" Width="318px">
 <asp:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
 </asp:Panel>
 <asp:Panel ID="PnlPatient" runat="server" SkinID="PnlWebPartDetail" Width="320px">
<table border="0" cellpadding="0" cellspacing="0">
    <tr>
        <td><asp:Label ID="LblLastPrescriptionQuantity" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label><br />
            <asp:TextBox ID="TxtLastPrescriptionQuantity" runat="server" SkinID="TxtStandard" Enabled="False" Width="300px"></asp:TextBox></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblTotalPrescriptionQuantity" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label><br />
            <asp:TextBox ID="TxtTotalPrescriptionQuantity" runat="server" SkinID="TxtStandard" Enabled="False" Width="300px"></asp:TextBox></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblTotalOfferedQuantity" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label><br />
            <asp:TextBox ID="TxtTotalOfferedQuantity" runat="server" SkinID="TxtStandard" Enabled="False" Width="300px"></asp:TextBox></td>
    </tr>
    <tr>
        <td><anthem:Label ID="LblQcm" runat="server" SkinID="LblStandard" Font-Bold="True"></anthem:Label><br />
            <anthem:DropDownList ID="DrpQcm" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="300px" OnSelectedIndexChanged="DrpQcm_SelectedIndexChanged"></anthem:DropDownList><br />
            <anthem:Label ID="LblFormStatus" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true"></anthem:Label></td>
    </tr>
    <tr>
        <td><asp:CheckBox ID="chkFlag" runat="server" AutoPostBack="true" OnCheckedChanged="chkFlag_CheckedChanged" />
            <asp:Label ID="LblOfferedQuantityOutOfVisite" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label><br />
            <asp:TextBox ID="TxtOfferedQuantityOutOfVisite" runat="server" SkinID="TxtStandard" Width="100px"></asp:TextBox></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblOfferedQuantityOutOfVisiteDate" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label><br />
            <cc1:DatePicker ID="DTPOfferedQuantityOutOfVisiteDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" /></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label><br />
            <asp:TextBox ID="TxtComment" runat="server" SkinID="TxtStandardFilter" TextMode="MultiLine" Width="300px"></asp:TextBox></td>
    </tr>
</table>
 </asp:Panel>
<asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" Width="318px">
        <asp:Label ID="LblDetail" runat="server" SkinID="LblStandard" Width="270px"></asp:Label>&nbsp;</asp:Panel>
</asp:Panel>
