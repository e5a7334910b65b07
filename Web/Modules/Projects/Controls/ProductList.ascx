<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProductList" %>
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
                <skm:Menu ID="MProducts" runat="server" OnMenuItemClick="MProducts_MenuItemClick" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
    <tr>
        <td><anthemext:FilterTextBox ID="TxtFilterProductLabel" runat="server" Width="200px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilterProductCode_Click" /></td>
        <td><anthemext:FilterTextBox ID="TxtFilterChimicalLabel" runat="server" Width="150px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilterProductCode_Click" /></td>
        <td><anthemext:FilterTextBox ID="TxtFilterLaboratoryLabel" runat="server" Width="150px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilterProductCode_Click" /></td>
        <td><anthemext:FilterTextBox ID="TxtFilterTherapeuticClass1Label" runat="server" Width="130px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilterProductCode_Click" /></td>
        <td><anthemext:FilterTextBox ID="TxtFilterTherapeuticClass2Label" runat="server" Width="130px" /></td>
        <td><anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilterProductCode_Click" /></td>
    </tr>
</table>
<anthemext:GridView ID="GVProducts" runat="server" AllowPaging="True" AllowSorting="True"
    DataKeyNames="ProductCode,ProductLabel" Width="797px" AutoGenerateColumns="False" AutoUpdateAfterCallBack="true" RowClickEvent="Select"
    OnRowDataBound="GVProducts_RowDataBound" OnSorting="GVProducts_Sorting"
    OnSelectedIndexChanging="GVProducts_SelectedIndexChanging" OnSelectedIndexChanged="GVProducts_SelectedIndexChanged">
    <Columns>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Row_Editing" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:BoundField DataField="ProductCode" Visible="False" SortExpression="ProductCode" HeaderText="ProductCode" />
        <asp:BoundField DataField="ProductLabel" SortExpression="ProductLabel" HeaderText="ProductLabel" />
        <asp:BoundField DataField="ChimicalLabel" SortExpression="ChimicalLabel" HeaderText="ChimicalLabel" />
        <asp:BoundField DataField="LaboratoryLabel" SortExpression="LaboratoryLabel" HeaderText="LaboratoryLabel" />
        <asp:BoundField DataField="TherapeuticClass1Label" SortExpression="TherapeuticClass1Label" HeaderText="TherapeuticClass1Label" />
        <asp:BoundField DataField="TherapeuticClass2Label" SortExpression="TherapeuticClass2Label" HeaderText="TherapeuticClass2Label" />
    </Columns>
    <PagerSettings Visible="False" />
</anthemext:GridView>
