<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Documents_Controls_DocumentList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlDocumentMenu" runat="server" SkinID="PnlMenu" Width="595px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 595px; height: 20px">
        <tr>
            <td style="height: 20px" valign="middle">
                <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
                <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
                <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
                <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
                <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
                <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
                <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
            </td>
            <td style="height: 20px" valign="top" align="left">
                <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true" />
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true" />
            </td>
            <td style="width: 180px; height: 20px">
                <anthem:RadioButtonList ID="RbtnDocType" runat="server" AutoCallBack="true" OnSelectedIndexChanged="RbtnDocType_SelectedIndexChanged"
                    RepeatDirection="Horizontal" RepeatLayout="Flow" ForeColor="White" Font-Names="Verdana" Font-Size="11px">
                    <asp:ListItem Value="PROJECT" Text="Projet" Selected="True" />
                    <asp:ListItem Value="PATIENT" Text="Patient" />
                </anthem:RadioButtonList>
            </td>
            <td style="width: 8px; height: 20px" valign="top">
                <skm:Menu ID="MDocuments" runat="server" OnMenuItemClick="MDocuments_MenuItemClick" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<div id="div1" style="overflow: auto; width: 595px; height: 417px" onscroll="setScrollPos();">
    <anthem:Panel ID="PnlFilter" runat="server" CssClass="ms-formlabel FixedFilter" Height="15px" BackColor="White" Width="595px">
        <table cellpadding="0" cellspacing="0">
            <tr>
                <td><anthemext:FilterTextBox ID="TxtFilterPatient" runat="server" Width="100px" Visible="false" /></td>
                <td><anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" Visible="false" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterDoc" runat="server" Width="575px" /></td>
                <td><anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
            </tr>
        </table>
    </anthem:Panel>
    <anthemext:GridView ID="GVDocuments" runat="server" Width="595px" AutoGenerateColumns="False" AllowPaging="True" AllowSorting="True"
        RowClickEvent="OneClick" DataKeyNames="Path,Name,PatientCode"
        OnRowDataBound="GVDocuments_RowDataBound" OnSorting="GVDocuments_Sorting" OnRowCommand="GVDocuments_RowCommand"
        OnSelectedIndexChanging="GVDocuments_SelectedIndexChanging">
        <PagerSettings Visible="False" />
        <Columns>
            <asp:TemplateField ItemStyle-Width="20px">
                <ItemTemplate>
                    <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" />
                </ItemTemplate>
            </asp:TemplateField>
            <asp:BoundField DataField="PatientCode" Visible="False" SortExpression="PatientCode" HeaderText="PatientCode" />
            <asp:BoundField DataField="Name" SortExpression="Name" HeaderText="Name" />
        </Columns>
        <HeaderStyle CssClass="ms-formlabel FixedHeader" />
    </anthemext:GridView>
</div>
