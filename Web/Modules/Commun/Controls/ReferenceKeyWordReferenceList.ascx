<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_ReferenceKeyWordReferenceList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left" Height="25px" Width="185px">
 <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
</anthem:Panel>
<table border="0" cellpadding="0" width="185px" cellspacing="0">
    <tr>
        <td style="height:25px;width:165px" valign="middle">
        <anthemext:FilterTextBox ID="TxtFindRef" runat="server" Width="165px" />
        </td>
        <td style="width: 25px; height: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>   
    </tr>
    <tr>
        <td colspan="2" style="height:400px" valign="top">
        <anthem:ListBox ID="lstRef" runat="server" SkinID="LstStandard" AutoCallBack="true" Height="392px" Width="185px" OnSelectedIndexChanged="lstRef_SelectedIndexChanged" />      
        </td>
    </tr>
</table> 
