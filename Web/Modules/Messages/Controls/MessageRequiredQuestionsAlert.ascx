<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Messages.Controls.Modules_Messages_Controls_MessageRequiredQuestionsAlert" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<asp:Panel ID="PnlConfirmation" runat="server" SkinID="PnlWebPartDetail">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td align="left" valign="middle" style="height: 20px">
                <asp:Panel ID="PnlLogMsg" runat="server" SkinID="PnlMenu">
                </asp:Panel>
            </td>
        </tr>
        <tr>
            <td align="left">
                <anthem:Panel ID="PnlMessage" runat="server" ScrollBars="Auto" HorizontalAlign="Center">
                    <table border="0" cellpadding="0" cellspacing="0">
                        <tr>
                            <td valign="middle" align="left">
                                <anthem:Label ID="LblMessage" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Text="" Font-Bold="true"></anthem:Label>
                            </td>
                        </tr>
                    </table>
                </anthem:Panel>
            </td>
        </tr>
        <tr>
            <td align="center" valign="top" style="height: 20px">
                <hr style="height: 4px; background-color: black; width: 100%" />
                <anthem:ImageButton ID="ImgBtnValidate" runat="server" SkinID="ImgBtnValidateWhite" OnClick="ImgBtnValidate_Click" />
            </td>
        </tr>
    </table>
</asp:Panel>
