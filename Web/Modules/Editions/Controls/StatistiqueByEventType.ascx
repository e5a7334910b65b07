<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Editions.Controls.Modules_Editions_Controls_StatistiqueByEventType" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<anthem:Panel ID="PnlMenuEditionDetail" runat="server" SkinID="PnlMenu" Height="20px" Width="976px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 976px; height: 20px">
    <tr>
        <td style="height: 20px;width:320px" valign="middle" align="left">
            <anthem:ImageButton SkinID="ImgBtnExport" ID="ImgBtnExport" runat="server" OnClick="ImgBtnExport_Click" />
            <anthem:ImageButton SkinID="ImgBtnDebut" ID="ImgBtnDebut" runat="server" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton SkinID="ImgBtnPagePrés" ID="ImgBtnPrevPage" runat="server" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton SkinID="ImgBtnPrés" ID="ImgBtnPrés" runat="server" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton SkinID="ImgBtnSuiv" ID="ImgBtnSuiv" runat="server" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton SkinID="ImgBtnPAgeSuiv" ID="ImgBtnNextPage" runat="server" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton SkinID="ImgBtnFin" ID="ImgBtnFin" runat="server" OnClick="ImgBtnFin_Click" />
        </td>
        <td style="height: 20px;width: 300px" valign="top" align="left">
            <anthem:Label SkinID="LblStandard" Font-Size="10px" ForeColor="White" ID="LblStatus" runat="server" AutoUpdateAfterCallBack="True"></anthem:Label>
            <anthem:Label SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" ID="LblSeparator" runat="server" AutoUpdateAfterCallBack="True"></anthem:Label>
            <anthem:Label SkinID="LblStandard" Font-Size="10px" ForeColor="White" ID="LblNbrItem" runat="server" AutoUpdateAfterCallBack="True"></anthem:Label>
        </td>
        <td style="width: 356px; height: 20px" valign="top" align="right">
            <anthem:Label SkinID="LblStandard" ID="LblTotalNbV0" runat="server" Font-Bold="True" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
            <anthem:Label SkinID="LblStandard" ID="LblDataTotalNbV0" runat="server" Font-Bold="True" Font-Size="11px" AutoUpdateAfterCallBack="True"></anthem:Label>
        </td>
    </tr>
</table>
</anthem:Panel>
<div id="div1" style="OVERFLOW:auto; WIDTH: 976px; HEIGHT: 347px">
    <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="15px" Width="976px">
    <table cellpadding="0" cellspacing="0">
        <tr>
            <td align="center" style="height: 20px"><anthemext:FilterTextBox ID="TxtFilterProject" runat="server" Width="180px"></anthemext:FilterTextBox></td>
            <td style="width: 20px; height: 20px" valign="middle" align="center"><anthem:ImageButton SkinID="ImgBtnFilter" ID="ImgBtnFilter1" runat="server" OnClick="ImgBtnFilter1_Click" /></td>
            <td align="center" style="height: 20px"><anthemext:FilterTextBox ID="TxtFilterCoordinator" runat="server" Width="200px"></anthemext:FilterTextBox></td>
            <td style="width: 20px; height: 20px" valign="middle" align="center"><anthem:ImageButton SkinID="ImgBtnFilter" ID="ImgBtnFilter2" runat="server" OnClick="ImgBtnFilter1_Click" /></td>
            <td align="center" style="height: 20px"><anthemext:FilterTextBox ID="TxtFilterEducator" runat="server" Width="200px"></anthemext:FilterTextBox></td>
            <td style="width: 20px; height: 20px" valign="middle" align="center"><anthem:ImageButton SkinID="ImgBtnFilter" ID="ImgBtnFilter3" runat="server" OnClick="ImgBtnFilter1_Click" /></td>
            <td align="center" style="height: 20px"><anthemext:FilterTextBox ID="TxtFilterEvent" runat="server" Width="200px"></anthemext:FilterTextBox></td>
            <td style="width: 20px; height: 20px" valign="middle" align="center"><anthem:ImageButton SkinID="ImgBtnFilter" ID="ImgBtnFilter4" runat="server" OnClick="ImgBtnFilter1_Click" /></td>
            <td align="center" style="height: 20px"><anthemext:FilterTextBox ID="TxtFilterNbVisite" runat="server" Width="60px"></anthemext:FilterTextBox></td>
            <td style="width: 20px; height: 20px" valign="middle" align="center"><anthem:ImageButton SkinID="ImgBtnFilter" ID="ImgBtnFilter5" runat="server" OnClick="ImgBtnFilter1_Click" /></td>
        </tr>
    </table>
    </anthem:Panel>
    <anthemext:GridView ID="GVEdition" runat="server" AllowPaging="True" PagerSettings-Visible="False" AllowSorting="True" Width="976px" AutoGenerateColumns="False" RowClickEvent="Select" AscImage="" DescImage="" HidePagerOnOnePage="False" TotalRecordString="" UseCoolPager="False" OnRowDataBound="GVEdition_RowDataBound" OnSorting="GVEdition_Sorting" OnSelectedIndexChanging="GVEdition_SelectedIndexChanging">
        <HeaderStyle CssClass="ms-formlabel FixedHeader" />
        <Columns>
            <asp:BoundField DataField="ProjectLabel" HeaderText="ProjectLabel" SortExpression="ProjectLabel">
                <ItemStyle Width="200px" />
            </asp:BoundField>
            <asp:BoundField DataField="InitialSourceInformation" HeaderText="InitialSourceInformation" SortExpression="InitialSourceInformation">
                <ItemStyle Width="220px" />
            </asp:BoundField>
            <asp:BoundField DataField="DestinationInformation" HeaderText="DestinationInformation" SortExpression="DestinationInformation">
                <ItemStyle Width="220px" />
            </asp:BoundField>
            <asp:BoundField DataField="EventType" HeaderText="EventType" SortExpression="EventType">
                <ItemStyle Width="220px" />
            </asp:BoundField>
            <asp:BoundField DataField="Count" HeaderText="Count" SortExpression="Count">
                <ItemStyle HorizontalAlign="Right" />
            </asp:BoundField>
            <asp:BoundField>
                <ItemStyle Width="20px" HorizontalAlign="Right" />
            </asp:BoundField>
        </Columns>
        <PagerSettings Visible="False" />
    </anthemext:GridView>
</div>
