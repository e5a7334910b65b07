<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_QuotasDetailsNew" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="dp" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left">
    <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnSave_Click" />
    <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtnCancel" OnClick="ImgBtnCancel_Click" />
</anthem:Panel>
<anthem:Panel ID="PnlNew" runat="server">
<table border="0" cellpadding="0" cellspacing="0">
    <tr><td style="width: 130px; height: 22px"><anthem:Label ID="LblFunction" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpFunction" runat="server" SkinID="DrpStandard" Width="250px" AutoCallBack="true" OnSelectedIndexChanged="DrpFunction_SelectedIndexChanged" /></td></tr>
    <tr><td style="height: 22px"><anthem:Label ID="LblDoctor" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpDoctor" runat="server" SkinID="DrpStandard" Width="250px" AutoCallBack="true" OnSelectedIndexChanged="DrpDoctor_SelectedIndexChanged" /></td></tr>
    <tr><td style="height: 22px"><anthem:Label ID="LblStruct" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpStruct" runat="server" SkinID="DrpStandard" Width="250px" AutoCallBack="true" OnSelectedIndexChanged="DrpStruct_SelectedIndexChanged" /></td></tr>
    <tr><td style="height: 22px"><anthem:Label ID="LblDate" runat="server" SkinID="LblDetailTitle" /></td>
        <td><dp:DatePicker ID="DTPDate" runat="server" /></td></tr>
    <tr><td style="height: 22px"><anthem:Label ID="LblQte" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:TextBox ID="TxtQte" runat="server" SkinID="TxtStandard" Width="250px" /></td></tr>
    <tr><td style="height: 22px"><anthem:Label ID="LblLivredBy" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpLivredBy" runat="server" SkinID="DrpStandard" Width="250px" /></td></tr>
    <tr><td style="height: 22px"><anthem:Label ID="LblLivredIn" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:TextBox ID="TxtLivredIn" runat="server" SkinID="TxtStandard" Width="250px" TextMode="MultiLine" /></td></tr>
</table>
<anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
</anthem:Panel>
<anthem:Panel ID="PnlSelectIntervenning" runat="server" Visible="false">
    <anthem:Label ID="LblName" runat="server" SkinID="LblDetailTitle" />
    <anthem:TextBox ID="TxtName" runat="server" SkinID="TxtStandard" Width="120px" />
    <anthem:Label ID="LblFirstName" runat="server" SkinID="LblDetailTitle" />
    <anthem:TextBox ID="TxtFirstName" runat="server" SkinID="TxtStandard" Width="120px" />
    <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /><br />
    <anthem:ListBox ID="LstIntervenning" runat="server" SkinID="LstStandard" Width="380px" Height="200px" /><br />
    <anthem:ImageButton ID="ImgBtnSaveIntervenning" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnSaveIntervenning_Click" />
    <anthem:ImageButton ID="ImgBtnCancelIntervenning" runat="server" SkinID="ImgBtnCancel" OnClick="ImgBtnCancelIntervenning_Click" />
</anthem:Panel>
