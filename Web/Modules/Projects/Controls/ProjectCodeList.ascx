<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProjectCodeList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="23px" Width="185px">
</anthem:Panel>
<table border="0" cellpadding="0" cellspacing="0">
    <tr>
        <td style="height:25px" valign="middle">
        <anthemext:FilterTextBox ID="TxtFindRef" runat="server" Width="165px" />
        </td>
         <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>     
    </tr>
    <tr>
        <td colspan="2" style="height:392px" valign="top">
        <anthem:ListBox ID="lstProject" runat="server" SkinID="LstStandard" AutoCallBack="true" Height="392px" Width="185px" OnSelectedIndexChanged="lstProject_SelectedIndexChanged" />      
        </td>
    </tr>
</table> 
