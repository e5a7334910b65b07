<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_TraceManagement" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Width="980px" Height="22px">
    <table cellspacing="0" cellpadding="0" style="width: 980px;">
        <tr>
            <td>
                <table cellspacing="0" cellpadding="0">
                    <tr>
                        <td style="height: 22px;" valign="top" align="left">
                            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
                            <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
                            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
                            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
                            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
                            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
                            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
                        </td>
                        <td style="height: 22px;" valign="top" align="left">
                            <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
                            <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
                            <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
                        </td>
                        <td style="height: 22px;">
                            &nbsp;
                            <anthem:DropDownList ID="DrpTraceNature" runat="server" SkinID="DrpStandard" Width="200px" AutoCallBack="True" OnSelectedIndexChanged="DrpTraceNature_SelectedIndexChanged">
                            </anthem:DropDownList>
                            <anthem:RadioButtonList ID="RbtnTable" runat="server" Font-Names="Verdana" Font-Size="11px" AutoCallBack="True" RepeatDirection="Horizontal" RepeatLayout="Flow" OnSelectedIndexChanged="RbtnTable_SelectedIndexChanged">
                                <asp:ListItem Value="1" Selected="True"></asp:ListItem>
                                <asp:ListItem Value="0"></asp:ListItem>
                            </anthem:RadioButtonList>
                        </td>
                        <td style="width: 8px; height: 22px;" valign="top" align="right">
                            <anthem:Panel ID="PnlMnuTrace" runat="server" AutoUpdateAfterCallBack="True">
                                <skm:Menu ID="MnuTrace" runat="server" OnMenuItemClick="MnuTrace_MenuItemClick" />
                            </anthem:Panel>
                        </td>
                    </tr>
                </table>
            </td>
        </tr>
    </table>
</anthem:Panel>
<div id="div1" style="overflow: auto; width: 980px; border-top-style: none; border-right-style: none;
    border-left-style: none; height: 417px; border-bottom-style: none" onscroll="setScrollPos();">
    <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Width="980px" Height="15px">
        <table cellspacing="0" cellpadding="0" style="height: 20px">
            <tr>
                <td style="width: 100px;">
                    <anthemext:FilterTextBox ID="TxtFilterTraceTypeLabel" runat="server" Width="100px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 120px;">
                    <anthemext:FilterTextBox ID="TxtFilterTraceDateLabel" runat="server" Width="120px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 280px;">
                    <anthemext:FilterTextBox ID="TxtFilterTraceValue" runat="server" Width="280px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 80px;">
                    <anthemext:FilterTextBox ID="TxtFilterProjectLabel" runat="server" Width="80px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 80px;">
                    <anthemext:FilterTextBox ID="TxtFilterPatientCode" runat="server" Width="80px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 80px;">
                    <anthemext:FilterTextBox ID="TxtFilterFormLabel" runat="server" Width="80px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 80px;">
                    <anthemext:FilterTextBox ID="TxtFilterCreatedBy" runat="server" Width="80px" />
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter7" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <anthemext:GridView ID="GVTrace" runat="server" AllowPaging="True" DataKeyNames="TraceCode" PagerSettings-Visible="False" RowClickEvent="DoubleClick" Width="980px" AutoGenerateColumns="False" AllowSorting="True" OnSorting="GVTrace_Sorting" OnRowDataBound="GVTrace_RowDataBound" OnSelectedIndexChanging="GVTrace_SelectedIndexChanging">
        <HeaderStyle CssClass="ms-formlabel FixedHeader" HorizontalAlign="Left" />
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <anthem:ImageButton ID="ImgBtnClosed" runat="server" SkinID="ImgBtnClosed" Height="16px" OnClick="Row_Closing" />             
                </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:TemplateField>
                <ItemTemplate>
                    <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" />             
                </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:BoundField DataField="TraceTypeLabel" SortExpression="TraceTypeLabel">
                <ItemStyle Width="100px" />
            </asp:BoundField>
            <asp:BoundField DataField="TraceDateLabel" SortExpression="TraceDate">
                <ItemStyle Width="140px" />
            </asp:BoundField>
            <asp:BoundField DataField="TraceValue" SortExpression="TraceValue">
                <ItemStyle Width="300px" />
            </asp:BoundField>
            <asp:BoundField DataField="ProjectLabel" SortExpression="TraceValue">
                <ItemStyle Width="100px" />
            </asp:BoundField>
            <asp:BoundField DataField="PatientCode" SortExpression="TraceValue">
                <ItemStyle Width="100px" />
            </asp:BoundField>
            <asp:BoundField DataField="FormLabel" SortExpression="TraceValue">
                <ItemStyle Width="100px" />
            </asp:BoundField>
            <asp:BoundField DataField="CreatedBy" SortExpression="CreatedBy">
                <ItemStyle Width="100px" />
            </asp:BoundField>
        </Columns>
    </anthemext:GridView>
</div>
