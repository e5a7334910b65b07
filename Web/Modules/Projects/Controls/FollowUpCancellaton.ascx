<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_FollowUpCancellaton" %>
<asp:Panel ID="PnlNewEvent" runat="server" Height="400px" Width="320px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Height="400px" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="height: 40px">
            <tr>
            <td style="width: 300px">
                <asp:Label ID="LblPatient" runat="server" SkinID="LblStandard" Font-Bold="False" Text=""></asp:Label>
                <asp:Label ID="LblDataPatient" runat="server" Font-Names="verdana" Font-Bold="True" Font-Size="11px"></asp:Label>
            </td>
            </tr>
            <tr>
                <td style="width: 300px">
                    <asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="False" Text="Commentaire"></asp:Label><br />
                    <asp:TextBox ID="TxtComment" runat="server" SkinID="LblStandard" MaxLength="250" Height="40px" Width="296px" TextMode="MultiLine"></asp:TextBox><span style="color: #ff0000">*</span>
                    <asp:RequiredFieldValidator ID="Val1" runat="server" ControlToValidate="TxtComment" EnableClientScript="False"></asp:RequiredFieldValidator>&nbsp;
                    
                </td>
            </tr>
            <tr>
                <td style="width: 300px">
                    <br />
                </td>
            </tr>
           </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="White" Visible="true" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
