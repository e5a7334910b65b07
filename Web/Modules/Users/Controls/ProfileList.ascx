<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Users.Controls.Modules_Users_Controls_ProfileList" %>
<%@ Register assembly="Anthem" namespace="Anthem" tagprefix="anthem" %>
<%@ Register assembly="AnthemExtensions" namespace="AnthemExtensions" tagprefix="anthemEX" %>

<anthem:Panel ID="PnlMenu" SkinID="PnlMenu" Height="22px" Width="185px" runat="server">
</anthem:Panel>

<table border="0" cellpadding="0" cellspacing="0">
    <tr>
     <td  valign="middle">
    <anthemEX:FilterTextBox ID="TxtProfileCode" Width="165px" runat="server"></anthemEX:FilterTextBox>
    </td>
     <td style="width: 20px; height: 20px" valign="middle">
            <anthem:ImageButton SkinID="ImgBtnFilter" ID="ImgBtnFilter1" 
                 onclick="ImgBtnFilter1_Click" runat="server" />
     </td>   
    </tr>
    <tr>
        <td colspan="2" style="height:392px" valign="top">
        <anthem:ListBox SkinID="LstStandard" ID="LstProfileCode" Height="392px" Width="183px" OnSelectedIndexChanged="LstProfileCode_SelectedIndexChanged" AutoCallBack="true" runat="server">
        </anthem:ListBox>
         </td>
    </tr>
</table>
