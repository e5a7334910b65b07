<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_ReferenceNew" %><asp:Panel ID="Panel1" runat="server" Height="450px" Visible="True" Width="316px" style="z-index: 100; left: 3px; position: absolute; top: 2px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Panel2" runat="server" Height="351px" HorizontalAlign="Left" ScrollBars="Auto" Width="317px">
        <table border="0" cellpadding="0" cellspacing="0" style="position: static; height: 150px">
            <tr>
                <td style="width: 297px ; height: 34px">
                    <asp:Label ID="LblKeyWord" runat="server" SkinID="LblStandard" Font-Bold="True" Text="KeyWord"></asp:Label><br />
                    <asp:TextBox ID="TxtKeyWord" runat="server" SkinID="TxtStandard" Enabled="False" Width="100px"></asp:TextBox> <span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="TxtKeyWord" EnableClientScript="False" ErrorMessage=""></asp:RequiredFieldValidator></td>
            </tr>
            <tr>
                <td style="width: 297px; height: 34px">
                    <asp:Label ID="LblCode" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Code"></asp:Label><br />
                    <asp:TextBox ID="TxtCode" runat="server" SkinID="TxtStandard" Width="100px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="TxtCode" EnableClientScript="False" ErrorMessage=""></asp:RequiredFieldValidator></td>
            </tr>
            <tr>
                <td style="width: 297px; height: 34px">
                    <asp:Label ID="LblLabelFr" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label Fr"></asp:Label><br />
                    <asp:TextBox ID="TxtLabelFr" runat="server" SkinID="TxtStandard" Width="260px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabelFr" EnableClientScript="False" ErrorMessage=""></asp:RequiredFieldValidator></td>
            </tr>
            <tr>
                <td style="width: 297px; height: 34px">
                    <asp:Label ID="LblLabelEn" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label En"></asp:Label><br />
                    <asp:TextBox ID="TxtLabelEn" runat="server" SkinID="TxtStandard" Width="260px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator4" runat="server" ControlToValidate="TxtLabelEn" EnableClientScript="False" ErrorMessage=""></asp:RequiredFieldValidator></td>
            </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="316px">
       <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
