<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_MedicalStructList" %>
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
                <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" AutoUpdateAfterCallBack="true" />
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true" />
            </td>
            <td valign="top" style="width: 8px; height: 22px;">
                <skm:Menu ID="MMedicalStruct" runat="server" OnMenuItemClick="MMedicalStruct_MenuItemClick" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<div id="div1" style="overflow: auto; width: 797px; border-top-style: none; border-right-style: none;
    border-left-style: none; height: 415px; border-bottom-style: none" onscroll="setScrollPos1();">
    <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="20px" Width="1620px" AutoUpdateAfterCallBack="true">
        <table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
            <tr>
                <td>
                    <anthemext:FilterTextBox ID="TxtFilterCorporateName" runat="server" Width="330px" />
                </td>
                <td>
                    <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td>
                    <anthemext:FilterTextBox ID="TxtFilterStructType" runat="server" Width="160px" />
                </td>
                <td>
                    <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td>
                    <anthemext:FilterTextBox ID="TxtFilterGeographicalSector" runat="server" Width="130px" />
                </td>
                <td>
                    <anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td>
                    <anthemext:FilterTextBox ID="TxtFilterPhone" runat="server" Width="130px" />
                </td>
                <td>
                    <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td>
                    <anthemext:FilterTextBox ID="TxtFilterAddressComplete" runat="server" Width="580px" />
                </td>
                <td>
                    <anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" Width="20px" OnClick="ImgBtnFilter1_Click" />
                </td>
                <td>
                    <anthemext:FilterTextBox ID="TxtFilterConfidentialInformation" runat="server" Width="170px" AutoUpdateAfterCallBack="true" />
                </td>
                <td>
                    <anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" Width="20px" AutoUpdateAfterCallBack="true" OnClick="ImgBtnFilter1_Click" />
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <anthemext:GridView ID="GVMedicalStruct" runat="server" AllowPaging="True" AllowSorting="True"
        DataKeyNames="StructCode,CorporateName" Width="1620px" AutoGenerateColumns="False"
        AutoUpdateAfterCallBack="true" RowClickEvent="MultiSelect"
        OnRowDataBound="GVMedicalStruct_RowDataBound" OnSorting="GVMedicalStruct_Sorting"
        OnSelectedIndexChanging="GVMedicalStruct_SelectedIndexChanging">
        <HeaderStyle CssClass="ms-formlabel FixedHeader" />
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Row_Editing" />             
            </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:TemplateField>
                <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" />             
            </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:BoundField DataField="StructCode" Visible="False" SortExpression="StructCode" HeaderText="StructCode">
                <ItemStyle Width="0px" />
            </asp:BoundField>
            <asp:BoundField DataField="CorporateName" SortExpression="CorporateName" HeaderText="CorporateName">
                <ItemStyle Width="310px" />
            </asp:BoundField>
            <asp:BoundField DataField="StructTypeLabel" SortExpression="StructTypeLabel" HeaderText="StructTypeLabel">
                <ItemStyle Width="180px" />
            </asp:BoundField>
            <asp:BoundField DataField="GeographicalSectorLabel" SortExpression="GeographicalSectorLabel" HeaderText="GeographicalSectorLabel">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="Phone" SortExpression="Phone" HeaderText="Phone">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="AddressComplete" SortExpression="AddressComplete" HeaderText="AddressComplete">
                <ItemStyle Width="600px" />
            </asp:BoundField>
            <asp:BoundField DataField="ConfidentialInformation" Visible="True" SortExpression="ConfidentialInformation" HeaderText="Confident Info">
                <ItemStyle Width="190px" />
            </asp:BoundField>
        </Columns>
        <PagerSettings Visible="False" />
    </anthemext:GridView>
</div>
