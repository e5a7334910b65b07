<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Editions.Controls.Modules_Editions_Controls_ExportOption" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>

<table border="0" cellpadding="0" cellspacing="0" style="width: 338px; height: 200px;">
    <tr>
        <td  style="height: 100px" colspan="2">
           <anthem:Label SkinID="LblStandard" ApplyStyleSheetSkin="true" ID="LblExportType" Font-Bold="true" runat="server" Text="Séléctionner un type d'export">
                          
           </anthem:Label><br />
           <anthem:RadioButtonList ApplyStyleSheetSkin="true" ID="RbtExportType" runat="server" AutoUpdateAfterCallBack="True"
               Font-Names="Verdana" AutoCallBack="True" Font-Size="10px" RepeatDirection="Vertical"
               RepeatLayout="Flow" OnSelectedIndexChanged="RbtExportType_SelectedIndexChanged">
           </anthem:RadioButtonList>
        </td>
    </tr>
    <tr>
        <td  style="height: 30px" valign="bottom" align="right">
            <anthem:CheckBox ApplyStyleSheetSkin="true" ID="ChbJoin" runat="server" AutoUpdateAfterCallBack="True"
                Font-Names="Verdana" Font-Size="11px" />
        </td>
        <td  style="height: 30px" valign="bottom" align="right">
            <anthem:CheckBox ApplyStyleSheetSkin="true" ID="ChkPrintColor" runat="server" AutoUpdateAfterCallBack="True"
                AutoCallBack="True" Checked="True" Font-Names="Verdana" Font-Size="11px" />
        </td>
    </tr>
    <tr>
        <td colspan="2" align="center" valign="middle">
            <hr style="height: 4px; background-color: black ;width:100%"  />
            <anthem:ImageButton Skinid="ImgBtnValidateWhite" ApplyStyleSheetSkin="true" ID="ImgBtnValidate" runat="server"
                OnClick="ImgBtnValidate_Click" />
            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
            <anthem:ImageButton Skinid="ImgBtnCancelWhite" ApplyStyleSheetSkin="true" ID="ImgBtnCancel" runat="server"
                OnClick="ImgBtnCancel_Click" /> 

        </td>
    </tr>
</table>
