<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Parameters_Controls_TreatmentList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="ae" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PanelGVRefMenu" runat="server" SkinID="PnlMenu" Width="595px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 595px; height: 20px">
            <tr>
             <td style="height: 20px;width:250px" valign="middle">
            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
            <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />                </td>
                <td style="height: 22px;" valign="top" align="left">
            <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
        </td>
                <td style="width: 0px; height: 20px">
                </td>
                <td style="width: 8px; height: 20px" valign="top">
                    <skm:Menu ID="MTreatments" runat="server" OnMenuItemClick="MTreatments_MenuItemClick"></skm:Menu>
                </td>
            </tr>
        </table>
        </anthem:Panel>
<div id="div1" style="OVERFLOW:auto; WIDTH: 595px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 417px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos();">
            <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="15px" Width="595px">
            <table cellpadding="0" cellspacing="0">
            <tr>    
            <td valign="middle" style="width: 190px; height: 20px">
               <ae:FilterTextBox ID="TxtFilterLabel" runat="server" Width="190px"></ae:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td>
            <td valign="middle" style="width: 170px; height: 20px">
               <ae:FilterTextBox ID="TxtFilterTheme" runat="server" Width="170px"></ae:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td>
            <td valign="middle" style="width: 170px; height: 20px">
               <ae:FilterTextBox ID="TxtFilterDefaultView" runat="server" Width="170px"></ae:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td>
           </tr>
    
        </table>
        </anthem:Panel>
            <ae:GridView ID="GVTreatments" runat="server" EnableViewState="true" AllowPaging="true" AllowSorting="true"
                DataKeyNames="TreatmentCode,ThemeCode" Width="595px" AutoGenerateColumns="false" RowClickEvent="Select"
                OnRowDataBound="GVTreatments_RowDataBound" OnSorting="GVTreatments_Sorting"
                OnSelectedIndexChanging="GVTreatments_SelectedIndexChanging">
                <PagerSettings Visible="false" />
                <HeaderStyle CssClass="ms-formlabel FixedHeader" />
                <Columns>
                    <asp:TemplateField>
                        <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Row_Editing" />             
             <ItemStyle Width="20px" />
            </ItemTemplate>
                    </asp:TemplateField>
                    <asp:BoundField DataField="TreatmentCode" Visible="false" HeaderText="Code" SortExpression="TreatmentCode">
                        <ItemStyle Width="0px" />
                    </asp:BoundField>
                    <asp:BoundField DataField="TreatmentLabel" HeaderText="Label" SortExpression="TreatmentLabel" />
                    <asp:BoundField DataField="ThemeLabel" HeaderText="Theme" SortExpression="ThemeLabel" />
                    <asp:BoundField DataField="DefaultViewLabel" HeaderText="DefaultView" SortExpression="DefaultViewLabel" />
                </Columns>
            </ae:GridView>
     </div>
