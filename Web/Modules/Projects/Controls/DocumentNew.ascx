<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_DocumentNew" %>
<asp:Panel ID="PnlNewDocument" runat="server" Height="450px" Visible="true" Width="320px">
    <asp:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
       </asp:Panel>
    <asp:Panel ID="PnlDocument" runat="server" SkinID="PnlWebPartDetail" Height="350px" Visible="true" Width="320px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td colspan="2" style="width: 200px; height: 18px" valign="top">
                <asp:Label ID="LblConfident" runat="server" SkinID="LblStandard" Font-Bold="True" Text=""></asp:Label><br />
                <asp:DropDownList ID="DrpConfident" runat="server" SkinID="DrpStandard" Width="150px"></asp:DropDownList></td>
        </tr>
                    <tr>
                        <td colspan="2" style="width: 200px; height: 18px;" valign="top">
                            <asp:Label ID="LblPatient" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Patient"></asp:Label><br />
                            <asp:DropDownList ID="DrpPatient" runat="server" SkinID="DrpStandard" Width="150px"></asp:DropDownList>
                        </td>
                    </tr>
        <tr>
            <td colspan="2" style="width: 200px; height: 18px" valign="top">
                            <asp:Label ID="Lbldoc" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Document"></asp:Label>
                            <asp:FileUpload ID="Doc" runat="server" />
                                </td>
        </tr>
                   
    </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" SkinID="LblStandard" ForeColor="Red" Width="270px" Text=""></asp:Label>&nbsp;
        </asp:Panel>
</asp:Panel>
