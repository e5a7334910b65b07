<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProductCompositionList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PanelMenu" runat="server" SkinID="PnlMenu" Width="797px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 797px; height: 22px;">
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
            <td style="height: 22px;" valign="top" align="left">
                <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true" />
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true" />
            </td>
            <td valign="top" align="right">
                <anthem:CheckBox ID="ChkInternalProduct" runat="server" AutoCallBack="true" OnCheckedChanged="ChkInternalProduct_CheckedChanged" />
            </td>
            <td valign="top" style="width: 8px; height: 22px;">
                <skm:Menu ID="MProductComposition" runat="server" OnMenuItemClick="MProductComposition_MenuItemClick" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlFilter" runat="server">
<table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
    <tr>
        <td><anthemext:FilterTextBox ID="TxtFilterProductCode" runat="server" Width="378px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" /></td>
        <td><anthemext:FilterTextBox ID="TxtFilterChimicalCode" runat="server" Width="379px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" /></td>
    </tr>
</table>
</anthem:Panel>
<anthemext:GridView ID="GVProductComposition" runat="server" AllowPaging="True" AllowSorting="True"
    DataKeyNames="ProductCode,ChimicalCode,ProductLabel,ChimicalLabel" Width="797px" AutoGenerateColumns="False" AutoUpdateAfterCallBack="true" RowClickEvent="Select"
    OnRowDataBound="GVProductComposition_RowDataBound" OnSorting="GVProductComposition_Sorting"
    OnSelectedIndexChanging="GVProductComposition_SelectedIndexChanging">
    <Columns>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Row_Editing" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:BoundField DataField="ProductLabel" SortExpression="ProductLabel" HeaderText="ProductLabel" />
        <asp:BoundField DataField="ChimicalLabel" SortExpression="ChimicalLabel" HeaderText="ChimicalLabel" />
    </Columns>
    <PagerSettings Visible="False" />
</anthemext:GridView>
