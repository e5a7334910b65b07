<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_ReferencielNew" %>
<asp:Panel ID="PnlNew" runat="server" Height="450px" Visible="true" Width="316px" style="z-index: 100; left: 3px; position: absolute; top: 2px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="PnlTable" runat="server" SkinID="PnlWebPartDetail" Height="350px" HorizontalAlign="Left" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="position: static; height: 102px">
            
             <tr>
                <td style="width: 297px;" valign="top">
                <asp:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Bold="False" Text="Title"></asp:Label>
                </td>
            </tr>
            <tr>
                <td style="width: 297px;" valign="top">
                    <asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label"></asp:Label><br />
                    <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" MaxLength="250" Width="260px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" EnableClientScript="False" ErrorMessage=""></asp:RequiredFieldValidator></td>
            </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
       <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
