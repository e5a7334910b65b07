<%@ Control Language="C#" AutoEventWireup="true" CodeBehind="ExportEventSheetOption.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ExportEventSheetOption" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>

<table border="0" cellpadding="0" cellspacing="0" style="width: 338px; height: 200px;">
    <tr>
        <td colspan="3"   style="height: 100px">
           <anthem:Label ID="LblExportType" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="true" Text="Séléctionner un type d'export"></anthem:Label><br />
           <anthem:RadioButtonList ID="RbtExportType" runat="server" AutoUpdateAfterCallBack="true" AutoCallBack="true" Font-Names="Verdana" Font-Size="10px" RepeatDirection="Vertical" RepeatLayout="Flow" OnSelectedIndexChanged="RbtExportType_SelectedIndexChanged">
           </anthem:RadioButtonList>
        </td>
    </tr>
    <tr>
        <td  style="height: 30px" valign="bottom" align="right">
            <anthem:CheckBox ID="ChbJoin" runat="server" AutoUpdateAfterCallBack="true" Font-Names="Verdana" Font-Size="11px" Height="22px" />
        </td>
        <td  style="height: 30px;" valign="bottom" align="right">
            <anthem:CheckBox ID="ChkPrintColor" runat="server" AutoUpdateAfterCallBack="true" Checked="true" Font-Names="Verdana" Font-Size="11px" Height="22px" />
        </td>
        <td  style="height: 30px;" valign="bottom" align="right">
            <anthem:CheckBox ID="ChkIsEmpty" runat="server" AutoUpdateAfterCallBack="true" Checked="false" Font-Names="Verdana" Font-Size="11px" Height="22px" />
        </td>
    </tr>
    <tr>
        <td colspan="3" style="height: 20px;" valign="bottom" align="right">
            <anthem:CheckBox ID="ChkSaveCopy" runat="server" AutoUpdateAfterCallBack="true" Checked="false" Font-Names="Verdana" Font-Size="11px" Height="22px" />
        </td>
    </tr>
    <tr>
        <td colspan="3" align="center" valign="middle">
            <hr style="height: 4px; background-color: black ;width:100%"  />
            <anthem:ImageButton ID="ImgBtnValidate" runat="server" SkinID="ImgBtnValidateWhite" OnClick="ImgBtnValidate_Click" />
            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; 
            <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtnCancelWhite" OnClick="ImgBtnCancel_Click" /> 
        </td>
    </tr>
</table>
