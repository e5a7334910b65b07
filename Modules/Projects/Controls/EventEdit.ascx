<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_EventEdit" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="cc1" %>
<asp:Panel ID="PnlNewEvent" runat="server" Width="320px">
    <asp:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
        <asp:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
        <asp:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
        <asp:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
        <asp:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
        <asp:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
        <asp:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtn_mn_new" OnClick="ImgBtnNew_Click" />
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px">
            <tr><td><asp:Label ID="LblEvent" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Event"></asp:Label><br />
                <asp:DropDownList ID="DrpEvent" runat="server" SkinID="DrpStandard" Width="300px" AutoPostBack="True" OnSelectedIndexChanged="DrpEvent_SelectedIndexChanged"></asp:DropDownList></td></tr>
            <tr><td><asp:Label ID="LblCallingRole" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Role"></asp:Label><br />
                <anthem:DropDownList ID="DrpCallingRole" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="250px" OnSelectedIndexChanged="DrpCallingRole_SelectedIndexChanged"></anthem:DropDownList></td></tr>
            <tr><td><asp:Label ID="LblCallingActor" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Actor"></asp:Label><br />
                <anthem:DropDownList ID="DrpCallingActor" runat="server" SkinID="DrpStandard" Width="250px"></anthem:DropDownList></td></tr>
            <tr><td><asp:Label ID="LblConcerningRole" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Role"></asp:Label><br />
                <anthem:DropDownList ID="DrpConcerningRole" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="250px" OnSelectedIndexChanged="DrpConcerningRole_SelectedIndexChanged"></anthem:DropDownList></td></tr>
            <tr><td><asp:Label ID="LblConcerningActor" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Actor"></asp:Label><br />
                <anthem:DropDownList ID="DrpConcerningActor" runat="server" SkinID="DrpStandard" Width="250px"></anthem:DropDownList></td></tr>
            <tr><td><asp:Label ID="LblCategory" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Catégorie"></asp:Label><br />
                <asp:DropDownList ID="DrpCategory" runat="server" SkinID="DrpStandard" Width="170px"></asp:DropDownList></td></tr>
            <tr><td><asp:Label ID="LblEventDate" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date"></asp:Label><br />
                <cc1:DatePicker ID="DTPEventDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" /></td></tr>
            <tr><td><asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Commentaire"></asp:Label><br />
                <asp:TextBox ID="TxtComment" runat="server" SkinID="LblStandard" Height="40px" Width="299px" TextMode="MultiLine"></asp:TextBox></td></tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
<asp:Panel ID="PnlNewReferenciel" runat="server" Visible="False" Width="320px">
    <asp:Panel ID="PnlReferencielMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <asp:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnReferencielSave_Click" />
        <asp:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnReferencielCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px">
            <tr><td><asp:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Title"></asp:Label></td></tr>
            <tr><td><asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" Text="Label"></asp:Label><br />
                <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" Width="260px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" ErrorMessage="">*</asp:RequiredFieldValidator></td></tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlDetail" Width="320px">
        <asp:Label ID="LblDetailReferenciel" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label></asp:Panel>
</asp:Panel>
