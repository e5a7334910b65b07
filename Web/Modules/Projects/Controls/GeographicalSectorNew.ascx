<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_GeographicalSectorNew" %>
<asp:Panel ID="PnlNew" runat="server" Height="450px" Width="320px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Height="350px" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px">
            <tr>
                <td style="width: 300px">
                    <asp:Label ID="LblCode" runat="server" SkinID="LblStandard" Font-Bold="True" Text=""></asp:Label><br />
                    <asp:TextBox ID="TxtCode" runat="server" SkinID="TxtStandard" MaxLength="20" Width="150px"></asp:TextBox><span style="color: #ff0000">*</span>
                    <asp:RequiredFieldValidator ID="RfvCode" runat="server" ControlToValidate="TxtCode" EnableClientScript="False"></asp:RequiredFieldValidator>&nbsp;
                </td>
            </tr>
            <tr>
                <td style="width: 300px">
                    <asp:Label ID="LblIMS" runat="server" SkinID="LblStandard" Font-Bold="False" Text=""></asp:Label><br />
                    <asp:TextBox ID="TxtIMS" runat="server" SkinID="TxtStandard" MaxLength="20" Width="150px"></asp:TextBox>
                </td>
            </tr>
            <tr>
                <td style="width: 300px">
                    <asp:Label ID="LblETMS" runat="server" SkinID="LblStandard" Font-Bold="False" Text=""></asp:Label><br />
                    <asp:TextBox ID="TxtETMS" runat="server" SkinID="TxtStandard" MaxLength="20" Width="150px"></asp:TextBox>
                </td>
            </tr>
            <tr>
                <td style="width: 300px">
                    <asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" Font-Bold="True" Text=""></asp:Label><br />
                    <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" MaxLength="100" TextMode="MultiLine" Height="30px" Width="300px"></asp:TextBox><span style="color: #ff0000">*</span>
                    <asp:RequiredFieldValidator ID="RfvLabel" runat="server" ControlToValidate="TxtLabel" EnableClientScript="False"></asp:RequiredFieldValidator>&nbsp;
                </td>
            </tr>
 
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
