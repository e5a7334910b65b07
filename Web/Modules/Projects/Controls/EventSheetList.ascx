<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_EventSheetList" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Width="789px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 789px; height: 22px;">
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


        <td style="width: 0px; height: 22px;">
            </td>
        <td valign="top" style="width: 8px; height: 22px;">
            <skm:Menu ID="MEventReport" runat="server" OnMenuItemClick="MEventReport_MenuItemClick"></skm:Menu>
        </td>
    </tr>
</table>
</anthem:Panel>

<div id="div1" style="OVERFLOW: auto; WIDTH: 789px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 340px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos1();">
    <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="20px" Width="1910px">
    <table border="0" cellpadding="0" cellspacing="0" style=" height: 20px">
        <tr>
            <td style="width: 170px; height: 20px">
                <anthemext:FilterTextBox ID="TxtFilterFicheType" runat="server" Width="170px"></anthemext:FilterTextBox>
            </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter0" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="width: 80px; height: 20px">
                <anthemext:FilterTextBox ID="TxtFilterPatientCode" runat="server" Width="80px"></anthemext:FilterTextBox>
            </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="width: 350px; height: 20px">
                <anthemext:FilterTextBox ID="TxtFilterEventLabel" runat="server" Width="350px"></anthemext:FilterTextBox>
             </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="height: 20px;width:80px">
                <anthemext:FilterTextBox ID="TxtFilterGravite" runat="server" Width="80px"></anthemext:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            
             <td style="height: 20px;width:380px">
                <anthemext:FilterTextBox ID="TxtFilterDoctor" runat="server" Width="380px"></anthemext:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="height: 20px;width:280px">
                <anthemext:FilterTextBox ID="TxtFilterComment" runat="server" Width="280px"></anthemext:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="height: 20px;width:130px">
                <anthemext:FilterTextBox ID="TxtFilterDate" runat="server" Width="130px"></anthemext:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="height: 20px;width:130px">
                <anthemext:FilterTextBox ID="TxtFilterStatus" runat="server" Width="130px"></anthemext:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter7" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
            <td style="height: 20px;width:130px">
                <anthemext:FilterTextBox ID="TxtFilterRelatedEffect" runat="server" Width="130px"></anthemext:FilterTextBox>
             </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter8" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td> 
        </tr>
    </table>
</anthem:Panel>
    <anthemext:GridView ID="GVEventReport" runat="server" AllowPaging="True" AllowSorting="True"
        DataKeyNames="ReportCode,PatientCode,FicheTypeCode,EventLabel,CallDate,EventCode"
        Width="1910px" AutoGenerateColumns="False" RowClickEvent="Select" AscImage="" DescImage=""
        HidePagerOnOnePage="False" TotalRecordString="" UseCoolPager="False"
        OnRowDataBound="GVEventReport_RowDataBound" OnSorting="GVEventReport_Sorting"
        OnSelectedIndexChanging="GVEventReport_SelectedIndexChanging">
        <PagerSettings Visible="False" />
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
            <asp:BoundField DataField="ReportCode" Visible="False" SortExpression="ReportCode" HeaderText="ReportCode">
                <ItemStyle Width="0px" />
            </asp:BoundField>
            <asp:BoundField DataField="FicheTypeLabel" SortExpression="FicheTypeLabel" HeaderText="Type" />
            <asp:BoundField DataField="PatientCode" SortExpression="PatientCode" HeaderText="PatientCode">
                <ItemStyle Width="100px" />
            </asp:BoundField>
            <asp:BoundField DataField="EventLabel" SortExpression="EventLabel" HeaderText="EventLabel">
                <ItemStyle Width="370px" />
            </asp:BoundField>
            <asp:BoundField DataField="GraviteFlagLabel" SortExpression="GraviteFlagLabel" HeaderText="GraviteFlagLabel">
                <ItemStyle Width="100px" />
            </asp:BoundField>
            <asp:BoundField DataField="DoctorName" SortExpression="DoctorName" HeaderText="DoctorName">
                <ItemStyle Width="400px" />
            </asp:BoundField>
            <asp:BoundField DataField="Description" SortExpression="Description" HeaderText="Description">
                <ItemStyle Width="300px" />
            </asp:BoundField>
            <asp:BoundField DataField="CallDateLabel" SortExpression="CallDate" HeaderText="CallDate">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="StatusLabel" SortExpression="StatusLabel" HeaderText="StatusLabel">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="RelatedEffectLabel" SortExpression="RelatedEffectLabel" HeaderText="RelatedEffectLabel">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="FicheTypeCode" Visible="False" />
            <asp:BoundField DataField="CallDate" Visible="False" />
            <asp:BoundField DataField="EventCode" Visible="False" />
        </Columns>
    </anthemext:GridView>
  </div>
