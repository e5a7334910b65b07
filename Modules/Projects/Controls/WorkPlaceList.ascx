<%@ Control Language="C#" AutoEventWireup="true" CodeFile="WorkPlaceList.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_WorkPlaceList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Width="797px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 797px; height: 20px;">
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
                <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
                <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="True"></anthem:Label>
            </td>
            <td style="width: 300px; height: 20px;" align="left" valign="middle">
            </td>
            <td valign="top" style="height: 20px; width: 0px" align="right">
                <skm:Menu ID="MnuWorkPlaces" runat="server" OnMenuItemClick="MWorkPlaces_MenuItemClick"></skm:Menu>
            </td>
        </tr>
    </table>
</anthem:Panel>
<div style="width: 797px; height: 417px; overflow: auto; border-top-style: none;
    border-right-style: none; border-left-style: none; border-bottom-style: none;"
    id="div1" onscroll="setScrollPos();">
    <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="20px" Width="1599px">
        <table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
            <tr>
                <td style="width: 200px; height: 20px">
                    <anthemext:FilterTextBox ID="TxtFilterInterveningName" runat="server" Width="200px"></anthemext:FilterTextBox>
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 150px; height: 20px">
                    <anthemext:FilterTextBox ID="TxtFilterStructType" runat="server" Width="150px"></anthemext:FilterTextBox>
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 150px; height: 20px">
                    <anthemext:FilterTextBox ID="TxtFilterCorporateName" runat="server" Width="150px"></anthemext:FilterTextBox>
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 150px; height: 20px">
                    <anthemext:FilterTextBox ID="TxtFilterGeographicalSector" runat="server" Width="150px"></anthemext:FilterTextBox>
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 160px; height: 20px">
                    <anthemext:FilterTextBox ID="TxtFilterPhone" runat="server" Width="160px"></anthemext:FilterTextBox>
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td style="width: 669px; height: 20px">
                    <anthemext:FilterTextBox ID="TxtFilterAddressComplete" runat="server" Width="669px"></anthemext:FilterTextBox>
                </td>
                <td style="width: 20px; height: 20px" valign="middle" align="center">
                    <anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <anthemext:GridView ID="GVWorkPlaces" runat="server" AllowPaging="True" AllowSorting="True"
        AscImage="" AutoGenerateColumns="False" DataKeyNames="InterveningKey,AdrCode,AddressComplete"
        HidePagerOnOnePage="False" RowClickEvent="DoubleClick" UseCoolPager="False" Width="1599px"
        OnRowDataBound="GVWorkPlaces_RowDataBound" OnSelectedIndexChanging="GVWorkPlaces_SelectedIndexChanging"
        OnSorting="GVWorkPlaces_Sorting">
        <PagerSettings Visible="False" />
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" />             
                    </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:BoundField DataField="InterveningName" HeaderText="InterveningName" SortExpression="InterveningName">
                <ItemStyle Width="200px" />
            </asp:BoundField>
            <asp:BoundField DataField="StructTypeLabel" HeaderText="StructType" SortExpression="StructTypeLabel">
                <ItemStyle Width="170px" />
            </asp:BoundField>
            <asp:BoundField DataField="CorporateName" HeaderText="CorporateName" SortExpression="CorporateName">
                <ItemStyle Width="170px" />
            </asp:BoundField>
            <asp:BoundField DataField="GeographicalSectorLabel" HeaderText="GeographicalSectorLabel" SortExpression="GeographicalSectorLabel">
                <ItemStyle Width="170px" />
            </asp:BoundField>
            <asp:BoundField DataField="Phone" HeaderText="Phone" SortExpression="Phone">
                <ItemStyle Width="180px" />
            </asp:BoundField>
            <asp:BoundField DataField="AddressComplete" HeaderText="Address" SortExpression="AddressComplete">
                <ItemStyle Width="689px" />
            </asp:BoundField>
            <asp:BoundField DataField="InterveningKey" Visible="False" />
            <asp:BoundField DataField="AdrCode" Visible="False" />
        </Columns>
        <HeaderStyle CssClass="ms-formlabel FixedHeader" HorizontalAlign="Left" />
    </anthemext:GridView>
</div>
