<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Messages.Controls.Modules_Messages_Controls_MessageConfirmation" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<anthem:Panel ID="PnlConfirmation" runat="server" SkinID="PnlWebPartDetail" Height="200px" Width="350px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 350px; height: 200px">
        <tr>
            <td align="left" valign="middle" Height="20" >
            <anthem:Panel ID="PnlLogMsg" runat="server" SkinID="PnlMenu" Width="350px"> 
            </anthem:Panel>
            </td>
        </tr>
        <tr>
            <td align="center">
                <anthem:Panel ID="PnlMessage" runat="server" Height="100px" Width="340px" ScrollBars="Auto" HorizontalAlign="Center">
                    <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 100px">
                        <tr>
                        <td  valign="middle" align="center">
                        <anthem:Label ID="LblMessage" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="true"></anthem:Label>
                        </td>
                        </tr>
                       
                    </table>
                </anthem:Panel>
            </td>
        </tr>
        <tr>
            <td align="center" valign="top" style="height:20px">
                <hr style="height: 4px; background-color: black ;width:100%"  />
                <anthem:ImageButton ID="ImgBtnValidate" runat="server" SkinID="ImgBtnValidateWhite" OnClick="ImgBtnValidate_Click" />
                &nbsp; &nbsp; 
                <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtnCancelWhite" OnClick="ImgBtnCancel_Click" /> 
            </td>
       </tr>
    </table>
</anthem:Panel>
