<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_Patient" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenuPatient" runat="server" SkinID="PnlMenu" Width="974px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px">
        <tr>
            <td style="width: 60px"><skm:Menu ID="MnuPatient" runat="server" OnMenuItemClick="MnuPatient_MenuItemClick" /></td>
            <td><anthem:RadioButtonList ID="RbtPatients" runat="server" AutoCallBack="true" RepeatDirection="Horizontal" OnSelectedIndexChanged="RbtPatients_SelectedIndexChanged">
                    <asp:ListItem Value="ALL" Selected="True">ALL</asp:ListItem>
                    <asp:ListItem Value="ACTIF">ACTIF</asp:ListItem>
                    <asp:ListItem Value="INACTIF">INACTIF</asp:ListItem>
                </anthem:RadioButtonList></td>
            <td><anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" /></td>
            <td align="right">
                <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtn_mn_export" OnClick="ImgBtnExport_Click" />
                <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
                <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrev" OnClick="ImgBtnPrés_Click" />
                <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" />
                <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnNext" OnClick="ImgBtnSuiv_Click" />
                <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
                <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPrevPage" OnClick="ImgBtnPrevPage_Click" />
                <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnNextPage" OnClick="ImgBtnNextPage_Click" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnllFilter" runat="server" Width="974px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
                <td style="width: 40px"></td>
                <td><anthemext:FilterTextBox ID="TxtFilterPatientCode" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter0" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterName" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterFirstName" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterBeginTreatementDateLabel" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterInscriptionDateLabel" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterStatusLabel" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterBirthDate" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterSexLabel" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter7" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterFamilySituationLabel" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter8" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterConfidentialData" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnFilter9" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtPatientFilterBreakFlag" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnPatientFilter10" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtPatientFilterBreakDate" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnPatientFilter11" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtPatientFilterBreakSubject" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnPatientFilter12" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtPatientFilterStopFlag" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnPatientFilter13" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtPatientFilterStopDate" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnPatientFilter14" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtPatientFilterStopSubject" runat="server" Width="80px" /><anthem:ImageButton ID="ImgBtnPatientFilter15" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterEndOfProgrammFlagLabel" runat="server" Width="80px" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterDateEndOfProgramm" runat="server" Width="80px" /></td>
                <td><anthemext:FilterTextBox ID="TxtFilterAddressComplete" runat="server" Width="80px" /></td>
        </tr>
    </table>
</anthem:Panel>
<anthemext:GridView ID="GVPatient" runat="server" AllowSorting="true" AllowPaging="true" AutoGenerateColumns="false"
    DataKeyNames="PatientCode,StopFlagCode,BreakFlagCode" RowClickEvent="ClientSelect" Width="974px" ShowHeader="true"
    OnRowDataBound="GVPatient_RowDataBound" OnSorting="GVPatient_Sorting" OnSelectedIndexChanging="GVPatient_SelectedIndexChanging">
    <Columns>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Row_Editing" /></ItemTemplate>
        </asp:TemplateField>
        <asp:TemplateField>
            <ItemTemplate><anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" /></ItemTemplate>
        </asp:TemplateField>
                    <asp:BoundField DataField="PatientCode" SortExpression="PatientCode" HeaderText="1" />
                    <asp:BoundField DataField="Name" SortExpression="Name" HeaderText="1" />
                    <asp:BoundField DataField="FirstName" SortExpression="FirstName" HeaderText="1" />
                    <asp:BoundField DataField="BeginTreatementDateLabel" SortExpression="BeginTreatementDate" HeaderText="1" />
                    <asp:BoundField DataField="InscriptionDateLabel" SortExpression="InscriptionDate" HeaderText="1" />
                    <asp:BoundField DataField="StatusLabel" SortExpression="StatusLabel" HeaderText="1" />
                    <asp:BoundField DataField="BirthDateLabel" SortExpression="BirthDate" HeaderText="1" />
                    <asp:BoundField DataField="SexLabel" SortExpression="SexLabel" HeaderText="1" />
                    <asp:BoundField DataField="FamilySituationLabel" SortExpression="FamilySituationLabel" HeaderText="1" />
                    <asp:BoundField DataField="ConfidentialData" SortExpression="ConfidentialData" HeaderText="1" />
                    <asp:BoundField DataField="BreakFlagLabel" SortExpression="BreakFlagLabel" HeaderText="1" />
                    <asp:BoundField DataField="BreakDateLabel" SortExpression="BreakDate" HeaderText="1" />
                    <asp:BoundField DataField="BreakSubject" SortExpression="BreakSubject" HeaderText="1" />
                    <asp:BoundField DataField="StopFlagLabel" SortExpression="StopFlagLabel" HeaderText="1" />
                    <asp:BoundField DataField="StopDateLabel" SortExpression="StopDate" HeaderText="1" />
                    <asp:BoundField DataField="StopLabel" SortExpression="StopLabel" HeaderText="1" />
                    <asp:BoundField DataField="EndOfProgrammFlagLabel" SortExpression="EndOfProgrammFlagLabel" HeaderText="1" />
                    <asp:BoundField DataField="DateEndOfProgrammLabel" SortExpression="DateEndOfProgramm" HeaderText="1" />
                    <asp:BoundField DataField="AddressComplete" SortExpression="AddressComplete" HeaderText="1" />
    </Columns>
</anthemext:GridView>
<asp:GridView ID="GVPatientExport" runat="server" AutoGenerateColumns="false" Visible="false">
    <Columns>
                <asp:BoundField DataField="PatientCode" HeaderText="1" />
                <asp:BoundField DataField="BeginTreatementDateLabel" HeaderText="1" />
                <asp:BoundField DataField="InscriptionDateLabel" HeaderText="1" />
                <asp:BoundField DataField="BirthDateLabel" HeaderText="1" />
                <asp:BoundField DataField="SexLabel" HeaderText="1" />
                <asp:BoundField DataField="FamilySituationLabel" HeaderText="1" />
                <asp:BoundField DataField="BreakFlagLabel" HeaderText="1" />
                <asp:BoundField DataField="BreakDateLabel" HeaderText="1" />
                <asp:BoundField DataField="BreakSubject" HeaderText="1" />
                <asp:BoundField DataField="StopFlagLabel" HeaderText="1" />
                <asp:BoundField DataField="EndOfProgrammFlagLabel" HeaderText="1" />
                <asp:BoundField DataField="StopDateLabel" HeaderText="1" />
                <asp:BoundField DataField="StopLabel" HeaderText="1" />
                <asp:BoundField DataField="AddressComplete" HeaderText="1" />
    </Columns>
</asp:GridView>
