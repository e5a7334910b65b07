<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_EventSheetDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<%@ Register Assembly="CrystalDecisions.Web" Namespace="CrystalDecisions.Web" TagPrefix="CR" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Width="300px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 22px;">
    <tr>
        <td style="height: 20px; width: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
        </td>
        <td style="height: 22px;" valign="middle" align="left">
            <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
        </td>
        <td valign="top" style="width: 8px; height: 22px;">
            <skm:Menu ID="MnuDetail" runat="server" OnMenuItemClick="MnuDetail_MenuItemClick"></skm:Menu>
        </td>
    </tr>
</table>
</anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" Width="300px" AutoUpdateAfterCallBack="true">
    <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard"></anthem:Label>
    <anthem:Panel ID="PnlView" runat="server">
        <anthem:DataList ID="lstData" runat="server" Width="300px">
            <ItemTemplate>
                <asp:Label ID="LblFicheType" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblFicheTypeValue" runat="server" Text='<%# Eval("FicheTypeLabel") %>'></asp:Label><br />
                <asp:Label ID="LblPatientCode" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblPatientCodeValue" runat="server" Text='<%# Eval("PatientCode") %>'></asp:Label><br />
                <asp:Label ID="LblSexe" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblSexeValue" runat="server" Text='<%# Eval("SexLabel") %>'></asp:Label><br />
                <asp:Label ID="LblDoctorName" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblDoctorNameValue" runat="server" Text='<%# Eval("DoctorName") %>'></asp:Label><br />
                <asp:Label ID="LblCallDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblCallDateValue" runat="server" Text='<%# Eval("CallDateLabel") %>'></asp:Label><br />
                <asp:Label ID="LblEventLabel" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblEventLabelValue" runat="server" Text='<%# Eval("EventLabel") %>'></asp:Label><br />
                <asp:Label ID="LblEventBeginDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblEventBeginDateValue" runat="server" Text='<%# Eval("EventBeginDatelabel") %>'></asp:Label><br />
                <asp:Label ID="LblEventEndDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblEventEndDateValue" runat="server" Text='<%# Eval("EventEndDateLabel") %>'></asp:Label><br />
                <asp:Label ID="LblProductLabel" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblProductLabelValue" runat="server" Text='<%# Eval("ProductLabel") %>'></asp:Label><br />
                <asp:Label ID="LblProductBeginDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblProductBeginDateValue" runat="server" Text='<%# Eval("ProductBeginDateLabel") %>'></asp:Label><br />
                <asp:Label ID="LblProductEndDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblProductEndDateValue" runat="server" Text='<%# Eval("ProductEndDateLabel") %>'></asp:Label><br />
                <asp:Label ID="LblGraviteFlagLabel" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblGraviteFlagLabelValue" runat="server" Text='<%# Eval("GraviteFlagLabel") %>'></asp:Label><br />
                <asp:Label ID="LblRelatedEffect" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblRelatedEffectValue" runat="server" Text='<%# Eval("RelatedEffectLabel") %>'></asp:Label><br />
                <asp:Label ID="LblStatusLabel" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblStatusLabelValue" runat="server" Text='<%# Eval("StatusLabel") %>'></asp:Label><br />
                <asp:Label ID="LblCreatedBy" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblCreatedByValue" runat="server" Text='<%# Eval("CreatedBy") %>'></asp:Label>
                <asp:Label ID="LblCreatedDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblCreatedDateValue" runat="server" Text='<%# Eval("CreatedDate") %>'></asp:Label><br />
                <asp:Label ID="LblModifiedBy" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblModifiedByValue" runat="server" Text='<%# Eval("ModifiedBy") %>'></asp:Label>
                <asp:Label ID="LblModifiedDate" runat="server" SkinID="LblStandard"></asp:Label><asp:Label ID="LblModifiedDateValue" runat="server" Text='<%# Eval("ModifiedDate") %>'></asp:Label>
            </ItemTemplate>
        </anthem:DataList>
    </anthem:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlMaladie" runat="server" Width="300px" AutoUpdateAfterCallBack="true">
    <anthem:Label ID="LblMaladieTitle" runat="server" SkinID="LblStandard"></anthem:Label>
    <anthem:Panel ID="PnlMaladieView" runat="server">
        <anthem:DataList ID="LstMaladie" runat="server" Width="300px">
            <ItemTemplate><asp:Label ID="LblMaladieValue" runat="server" Text='<%# Eval("ChoiceValue") %>'></asp:Label></ItemTemplate>
        </anthem:DataList>
    </anthem:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlTraitemnt" runat="server" Width="300px" AutoUpdateAfterCallBack="true">
    <anthem:Label ID="LblTitleTraitemnt" runat="server" SkinID="LblStandard"></anthem:Label>
    <anthem:Panel ID="PnlViewTraitemnt" runat="server">
        <anthem:DataList ID="LstTraitemnt" runat="server" Width="300px">
            <ItemTemplate><asp:Label ID="LblTraitemntValue" runat="server" Text='<%# Eval("ChoiceValue") %>'></asp:Label></ItemTemplate>
        </anthem:DataList>
    </anthem:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlFiche" runat="server" Width="300px" AutoUpdateAfterCallBack="true">
    <CR:CrystalReportViewer ID="CRVSheet" runat="server" />
</anthem:Panel>
