<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Messages.Controls.Modules_Messages_Controls_MessageAlert" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<asp:Panel ID="PnlConfirmation" runat="server" SkinID="PnlWebPartDetail" Height="200px" Width="350px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 350px; height: 200px">
        <tr>
            <td align="left" valign="middle" style="height: 20px">
            <asp:Panel ID="PnlLogMsg" runat="server" SkinID="PnlMenu" Width="350px"> 
            </asp:Panel>
            </td>
        </tr>
        <tr>
            <td align="center">
                <anthem:Panel ID="PnlMessage" runat="server" Height="100px" Width="340px" ScrollBars="Auto" HorizontalAlign="Center">
                    <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 100px">
                        <tr>
                        <td  valign="middle">
                        <anthem:Label ID="LblMessage" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Text="" Font-Bold="true"></anthem:Label>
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
            </td>
        </tr>
    </table>
</asp:Panel>
