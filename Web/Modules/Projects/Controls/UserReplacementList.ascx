<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_UserReplacementList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnllProductMenu" runat="server" SkinID="PnlMenu" Height="25px" Width="797px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 797px; height: 25px;">
        <tr>
            <td style="height: 20px; width: 250px" valign="middle">
                <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
                <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
                <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
                <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
                <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
                <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
                <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
            </td>
            <td valign="middle">
                <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" ForeColor="White" AutoUpdateAfterCallBack="true" />
                <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" ForeColor="White" AutoUpdateAfterCallBack="true" />
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" ForeColor="White" AutoUpdateAfterCallBack="true" />
            </td>
            <td align="right" style="width: 20px">
                <skm:Menu ID="MUsers" runat="server" OnMenuItemClick="MUsers_MenuItemClick" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlFilter" runat="server" Width="797px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td style="width: 44px"></td>
            <td><anthemext:FilterTextBox ID="TxtFilterInterveningName" runat="server" Width="250px" />
                <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
            <td><anthemext:FilterTextBox ID="TxtFilterAccesName" runat="server" Width="250px" />
                <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
            <td><anthemext:FilterTextBox ID="TxtFilterCreatedDate" runat="server" Width="100px" />
                <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        </tr>
    </table>
</anthem:Panel>
<anthemext:GridView ID="GVUsers" runat="server" SkinID="GridView" AutoGenerateColumns="false" AllowPaging="true" AllowSorting="true"
    DataKeyNames="InterveningKey,AccesKey,InterveningName,AccesName" Width="797px" AutoUpdateAfterCallBack="true" RowClickEvent="Select"
    OnRowDataBound="GVUsers_RowDataBound" OnSorting="GVUsers_Sorting" OnSelectedIndexChanging="GVUsers_SelectedIndexChanging"
    OnSelectedIndexChanged="GVUsers_SelectedIndexChanged">
    <PagerSettings Visible="false" />
    <Columns>
        <asp:TemplateField ItemStyle-Width="15px">
            <ItemTemplate><anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEdit" OnClick="Row_Editing" /></ItemTemplate>
        </asp:TemplateField>
        <asp:TemplateField ItemStyle-Width="15px">
            <ItemTemplate><anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDelete" OnClick="Row_Deleting" /></ItemTemplate>
        </asp:TemplateField>
        <asp:BoundField DataField="InterveningKey" Visible="false" />
        <asp:BoundField DataField="AccesKey" Visible="false" />
        <asp:BoundField DataField="InterveningName" SortExpression="InterveningName" />
        <asp:BoundField DataField="AccesName" SortExpression="AccesName" />
        <asp:BoundField DataField="CreatedDateString" SortExpression="CreatedDate" />
    </Columns>
</anthemext:GridView>
