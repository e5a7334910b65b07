<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_ReferenceEdit" %>
<asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
         <asp:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <asp:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <asp:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <asp:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <asp:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <asp:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />    

            &nbsp; &nbsp; &nbsp;

         <asp:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtn_mn_delete" Visible="False" OnClick="ImgBtnDelete_Click" />
         <asp:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtn_mn_new" Visible="False" OnClick="ImgBtnNew_Click" />
         <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
         <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
</asp:Panel>
                <asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail" Height="351px" HorizontalAlign="Left" ScrollBars="Auto" Width="320px">
                    <table border="0" cellpadding="0" cellspacing="0" style="position: static; height: 68px">
                        <tr>
                            <td style="width: 297px; height: 34px;">
                                <asp:Label ID="LblLabelFr" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label Fr"></asp:Label><br />
                                <asp:TextBox ID="TxtLabelFr" runat="server" SkinID="TxtStandard" MaxLength="250" Width="260px"></asp:TextBox><span style="font-size: 11px; color: red">*</span>
                                </td>
                        </tr>
                        <tr>
                            <td style="width: 297px; height: 34px;">
                                <asp:Label ID="LblLabelEn" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label En"></asp:Label><br />
                                <asp:TextBox ID="TxtLabelEn" runat="server" SkinID="TxtStandard" MaxLength="250" Width="260px"></asp:TextBox><span style="font-size: 11px; color: red">*</span>
                                </td>
                        </tr>
                    </table>
                </asp:Panel>
   <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label>
    </asp:Panel>
