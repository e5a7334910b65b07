<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_QuestionLibraryList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="ae" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Width="974px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px; height: 20px">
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
            <td style="height: 22px" valign="top" align="left">
                <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
                <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            </td>
            <td style="width: 8px; height: 20px" valign="top">
                <skm:Menu ID="MQuestionLibrary" runat="server" OnMenuItemClick="MQuestionLibrary_MenuItemClick"></skm:Menu>
            </td>
        </tr>
    </table>
</anthem:Panel>
<div id="div1" style="overflow: auto; width: 974px; height: 250px">
    <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="15px" Width="974px">
        <table cellpadding="0" cellspacing="0">
            <tr>
                <td style="width: 40px"></td>
                <td valign="middle" style="width: 110px"><ae:FilterTextBox ID="TxtFilterQuestionCode" runat="server" Width="110px" /></td>
                <td style="width: 20px" valign="middle"><anthem:ImageButton ID="ImgBtnFilter0" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td valign="middle" style="width: 380px"><ae:FilterTextBox ID="TxtFilterQuestionLabel" runat="server" Width="380px" /></td>
                <td style="width: 20px" valign="middle"><anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td valign="middle" style="width: 150px"><ae:FilterTextBox ID="TxtFilteResponseTypeLabel" runat="server" Width="150px" /></td>
                <td style="width: 20px" valign="middle"><anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td valign="middle" style="width: 130px"><ae:FilterTextBox ID="TxtFilterProjectLabel" runat="server" Width="130px" /></td>
                <td style="width: 20px" valign="middle"><anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td valign="middle" style="width: 130px"><ae:FilterTextBox ID="TxtFilterRequiredResponseLabel" runat="server" Width="130px" /></td>
                <td style="width: 20px" valign="middle"><anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
            </tr>
        </table>
    </anthem:Panel>
    <ae:GridView ID="GVQuestionLibrary" runat="server" EnableViewState="true" AllowPaging="true" AllowSorting="true"
        DataKeyNames="QuestionCode,QuestionLabel" Width="974px" AutoGenerateColumns="false" RowClickEvent="Select"
        OnRowDataBound="GVQuestionLibrary_RowDataBound" OnSorting="GVQuestionLibrary_Sorting"
        OnSelectedIndexChanging="GVQuestionLibrary_SelectedIndexChanging" OnSelectedIndexChanged="GVQuestionLibrary_SelectedIndexChanged">
        <PagerSettings Visible="false" />
        <HeaderStyle CssClass="ms-formlabel FixedHeader" />
        <Columns>
            <asp:TemplateField>
                <ItemTemplate><anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Row_Editing" /></ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:TemplateField>
                <ItemTemplate><anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" /></ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:BoundField DataField="QuestionCode" SortExpression="QuestionCode"><ItemStyle Width="130px" /></asp:BoundField>
            <asp:BoundField DataField="QuestionLabel" SortExpression="QuestionLabel"><ItemStyle Width="400px" /></asp:BoundField>
            <asp:BoundField DataField="ResponseTypeLabel" SortExpression="ResponseTypeLabel"><ItemStyle Width="170px" /></asp:BoundField>
            <asp:BoundField DataField="ProjectLabel" SortExpression="ProjectLabel"><ItemStyle Width="150px" /></asp:BoundField>
            <asp:BoundField DataField="RequiredResponseLabel" SortExpression="RequiredResponseLabel"><ItemStyle Width="150px" /></asp:BoundField>
        </Columns>
    </ae:GridView>
</div>
