<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_FollowUpManagment" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenuFollowUpsManagment" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Right" Width="974px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td align="left" style="width: 200px; height: 20px;" valign="middle">
            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
            <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
            </td>
            <td style="height: 20px;width:200px" valign="top" align="left">
            <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="9px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="9px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            </td>
            <td style="width:200px;height: 20px;" valign="middle" align="left">
            <anthem:DropDownList ID="DrpSourceKey" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="200px" OnSelectedIndexChanged="DrpSourceKey_SelectedIndexChanged"></anthem:DropDownList>
            </td>
            <td style="width:90px;height: 20px;" valign="middle" align="left">
            <anthem:TextBox ID="TxtFilterTop" runat="server" Width="50px"></anthem:TextBox>
            <anthem:ImageButton ID="ImgBtnFilterTop" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilterTop_Click" />
            </td>
            <td align="left" style="width:250px; height: 20px">
            <anthem:CheckBox ID="ChkStatus" runat="server" AutoCallBack="True" ForeColor="White" Font-Names="Verdana" Font-Size="10px" OnCheckedChanged="ChkStatus_CheckedChanged" />
            <anthem:CheckBox ID="ChkType" runat="server" AutoCallBack="True" ForeColor="White" Font-Names="Verdana" Font-Size="10px" Text="01" OnCheckedChanged="ChkType_CheckedChanged" />
            </td>
            <td align="right" style="height: 20px">
            <skm:Menu ID="MnuFollowUpsManagment" runat="server" OnMenuItemClick="MnuFollowUpsManagment_MenuItemClick"></skm:Menu>
            </td>
        </tr>
    </table>
</anthem:Panel>
<div id="div1" style="OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 147px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos1();">
<anthem:Panel ID="PnllFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="20px" Width="1890px">
    <table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
        <tr>
        <td style="width: 60px"></td>
        <td style="width: 100px"><anthemext:FilterTextBox ID="TxtFilterDate" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 100px"><anthemext:FilterTextBox ID="TxtFilterPatienCode" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 250px"><anthemext:FilterTextBox ID="FilterTextpatient" runat="server" Width="230px" /><anthem:ImageButton ID="ImgBtnFilter10" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 230px"><anthemext:FilterTextBox ID="FilterTextLabel" runat="server" Width="210px" /><anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 100px"><anthemext:FilterTextBox ID="FilterTextStatus" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 320px"><anthemext:FilterTextBox ID="FilterTextDestination" runat="server" Width="300px" /><anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 157px"><anthemext:FilterTextBox ID="TxtFilterModifiedDate" runat="server" Width="137px" /><anthem:ImageButton ID="ImgBtnFilter7" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 250px"><anthemext:FilterTextBox ID="TxtFilterlSourceInformation" runat="server" Width="230px" /><anthem:ImageButton ID="ImgBtnFilter8" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 250px"><anthemext:FilterTextBox ID="TxtFilterInitialSourceInformation" runat="server" Width="230px" /><anthem:ImageButton ID="ImgBtnFilter9" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        <td style="width: 100px"><anthemext:FilterTextBox ID="FilterTextSourceRole" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
        </tr>
    </table>
</anthem:Panel>
<anthemext:GridView ID="GVFollowUpsManagment" runat="server" PagerSettings-Visible="False" AllowPaging="True" AllowSorting="True" AutoGenerateColumns="False" DataKeyNames="ActionCode,PatientCode,FormCode,AssociateTreatmentCode,FollowupStatusCode,DestinationKey,FollowupLabel" RowClickEvent="1" Width="1890px" OnRowDataBound="GVFollowUpsManagment_RowDataBound" OnSelectedIndexChanging="GVFollowUpsManagment_SelectedIndexChanging" OnSorting="GVFollowUpsManagment_Sorting">
    <Columns>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" Width="15px" Height="15px" OnClick="Row_Editing" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" Width="15px" Height="15px" OnClick="Row_Deleting" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnFormRequest" runat="server" SkinID="ImgBtnFormRequestGrid" Width="15px" Height="15px" OnClick="Row_FormRequest" /></ItemTemplate>
            <ItemStyle Width="20px" />
        </asp:TemplateField>
        <asp:BoundField DataField="FollowupDateLabel" HeaderText="FollowupDateLabel" SortExpression="FollowupDate"><ItemStyle Width="100px" /></asp:BoundField>
        <asp:BoundField DataField="PatientCode" HeaderText="Patient" SortExpression="PatientCode"><ItemStyle Width="100px" /></asp:BoundField>
        <asp:BoundField DataField="PatientInformation" HeaderText="PatientInformation" SortExpression="PatientInformation"><ItemStyle Width="250px" /></asp:BoundField>
        <asp:BoundField DataField="FollowupLabel" HeaderText="FollowupLabel" SortExpression="FormCode"><ItemStyle Width="230px" /></asp:BoundField>
        <asp:BoundField DataField="FollowupStatus" HeaderText="FollowupStatus" SortExpression="FollowupStatus"><ItemStyle Width="100px" /></asp:BoundField>
        <asp:BoundField DataField="DestinationInformation" HeaderText="DestinationInformation" SortExpression="DestinationInformation"><ItemStyle Width="320px" /></asp:BoundField>
        <asp:TemplateField SortExpression="ModifiedDate">
            <ItemTemplate><anthem:Label ID="LblUpdateLabel" runat="server" Text='<%# Eval("ModifiedDateLabel") %>'></anthem:Label></ItemTemplate>
            <ItemStyle Width="157px" />
        </asp:TemplateField>
        <asp:BoundField DataField="SourceInformation" HeaderText="SourceInformation" SortExpression="SourceInformation"><ItemStyle Width="250px" /></asp:BoundField>
        <asp:BoundField DataField="InitialSourceInformation" HeaderText="InitialSourceInformation" SortExpression="InitialSourceInformation"><ItemStyle Width="250px" /></asp:BoundField>
        <asp:BoundField DataField="SourceRole" HeaderText="SourceRole" SortExpression="SourceRole"><ItemStyle Width="100px" /></asp:BoundField>
    </Columns>
    <HeaderStyle HorizontalAlign="Left" CssClass="ms-formlabel FixedHeader" />
</anthemext:GridView>
</div>
