<%@ Control Language="C#" AutoEventWireup="true" CodeBehind="FollowUpShiftFromCallCenter.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_FollowUpShiftFromCallCenter" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="cc1" %>
<asp:Panel ID="PnlNewEvent" runat="server" Height="400px" Width="320px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" Height="400px" Width="300px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px">
             <tr>
                <td style="width: 300px; height: 38px;">
                    <asp:Label ID="LblActualDate" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date"></asp:Label><asp:Label ID="LblActualDateData" runat="server" SkinID="LblStandard" Text="Date"></asp:Label><br />
                </td>
            </tr>
             <tr>
            <td style="width: 300px; height: 42px;">
              <asp:Label ID="LblShiftingDate" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date"></asp:Label><br />
              <cc1:DatePicker ID="DTPShiftingDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
           </td>
            </tr>
            <tr>
                <td style="width: 300px">
                    <asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Commentaire"></asp:Label><br />
                    <asp:TextBox ID="TxtComment" runat="server" SkinID="LblStandard" MaxLength="250" Height="40px" Width="250px" TextMode="MultiLine"></asp:TextBox>
                    <br />
                    <asp:CheckBox ID="ChkChiftAll" runat="server" Font-Size="10px" Font-Names="Verdana" /></td>
            </tr>
           </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
