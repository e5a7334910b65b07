<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_QuestionLibraryEdit" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="ae" %>
<%@ Register Assembly="RadDock.Net2" Namespace="Telerik.WebControls" TagPrefix="radD" %>
<%@ Register Src="~/Modules/Projects/Controls/QuestionLibrary/Area.ascx" TagName="Area" TagPrefix="uc1" %>
<radD:RadDockingManager ID="RDM" runat="server" />
<anthem:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" HorizontalAlign="Left" Width="440px">
            <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
            <anthem:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtnNew" OnClick="ImgBtnNew_Click" />
            <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnSave_Click" />
            <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtnCancel" OnClick="ImgBtnCancel_Click" />
</anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" Width="440px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 440px">
    <tr><td colspan="2"><anthem:RadioButtonList ID="RbtQuestionNature" runat="server" AutoCallBack="true" RepeatDirection="Horizontal" OnSelectedIndexChanged="RbtQuestionNature_SelectedIndexChanged">
        <asp:ListItem Value="1" Selected="True">Liste</asp:ListItem>
        <asp:ListItem Value="2">SQL</asp:ListItem>
    </anthem:RadioButtonList></td></tr>
    <tr>
        <td style="width: 130px"><asp:Label ID="LblQuestionLabel" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:TextBox ID="TxtQuestionLabel" runat="server" SkinID="TxtStandard" Width="300px" AutoCallBack="true" OnTextChanged="TxtQuestionLabel_TextChanged" /></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblProject" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpProject" runat="server" SkinID="DrpStandard" Width="300px" /></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblAssociatedTreatment" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpAssociatedTreatment" runat="server" SkinID="DrpStandard" Width="300px" /></td>
    </tr>
    <tr>
        <td><asp:Label ID="LblResponseType" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpResponseType" runat="server" SkinID="DrpStandard" Width="300px" AutoCallBack="true" OnSelectedIndexChanged="DrpResponseType_SelectedIndexChanged" /></td>
    </tr>
    <tr>
        <td colspan="2">
            <anthem:CheckBox ID="ChkSelected" runat="server" AutoCallBack="true" OnCheckedChanged="ChkSelected_CheckedChanged" />
            <anthem:CheckBox ID="ChkRequired" runat="server" AutoCallBack="true" OnCheckedChanged="ChkRequired_CheckedChanged" />
        </td>
    </tr>
    <tr>
        <td><anthem:Label ID="LblQuestionDisposition" runat="server" SkinID="LblDetailTitle" /></td>
        <td><anthem:DropDownList ID="DrpQuestionDisposition" runat="server" SkinID="DrpStandard" Width="200px" AutoCallBack="true" OnSelectedIndexChanged="DrpQuestionDisposition_SelectedIndexChanged">
            <asp:ListItem Value="1" /><asp:ListItem Value="2" /><asp:ListItem Value="3" /><asp:ListItem Value="4" />
            </anthem:DropDownList>
            <anthem:TextBox ID="TxtDisplayedResponseNumber" runat="server" SkinID="TxtStandard" Width="40px" AutoCallBack="true" OnTextChanged="TxtDisplayedResponseNumber_TextChanged" /></td>
    </tr>
</table>
</anthem:Panel>
<anthem:Panel ID="PnlQuestionChoice" runat="server" Width="440px">
    <anthem:Panel ID="PnlTools" runat="server" SkinID="PnlMenu" Width="440px">
        <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDelete" OnClick="ImgBtnDelete_Click" />
        <anthem:ImageButton ID="ImgBtnHaut" runat="server" SkinID="ImgBtnHaut" OnClick="ImgBtnHaut_Click" />
        <anthem:ImageButton ID="ImgBtnBas" runat="server" SkinID="ImgBtnBas" OnClick="ImgBtnBas_Click" />
        <anthem:ImageButton ID="ImgBtnSortAsc" runat="server" SkinID="ImgBtnSortAsc" OnClick="ImgBtnSortAsc_Click" />
        <anthem:ImageButton ID="ImgBtnSortDesc" runat="server" SkinID="ImgBtnSortDesc" OnClick="ImgBtnSortDesc_Click" />
        <anthem:ImageButton ID="ImgBtnUpper" runat="server" SkinID="ImgBtnUpper" OnClick="ImgBtnUpper_Click" />
        <anthem:ImageButton ID="ImgBtnLower" runat="server" SkinID="ImgBtnLower" OnClick="ImgBtnLower_Click" />
        <anthem:ImageButton ID="ImgBtnUpperFirst" runat="server" SkinID="ImgBtnUpperFirst" OnClick="ImgBtnUpperFirst_Click" />
        <anthem:ImageButton ID="ImgBtnAdvancedSetting" runat="server" SkinID="ImgBtnAdvancedSetting" />
    </anthem:Panel>
    <anthem:Panel ID="PnlLstChoices" runat="server" Width="440px">
        <anthem:ListBox ID="lstChoice" runat="server" SkinID="LstStandard" Width="430px" Height="90px" AutoCallBack="true" OnSelectedIndexChanged="lstChoice_SelectedIndexChanged" /><br />
        <anthem:TextBox ID="TxtNewChoice" runat="server" SkinID="TxtStandard" Width="330px" />
        <anthem:ImageButton ID="ImgBtnSaveNewChoice" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnSaveNewChoice_Click" />
        <anthem:ImageButton ID="ImgBtnKeyWordSearch" runat="server" SkinID="ImgBtnSearch" OnClick="ImgBtnKeyWordSearch_Click" />
        <anthem:ImageButton ID="ImgBtnFreeSearch" runat="server" SkinID="ImgBtnSqlSearch" OnClick="ImgBtnFreeSearch_Click" />
    </anthem:Panel>
    <anthem:Panel ID="PnlSearch" runat="server" Width="440px" Visible="false">
        <anthem:DropDownList ID="DrpKeyWord" runat="server" SkinID="DrpStandard" Width="300px" AutoCallBack="true" OnSelectedIndexChanged="DrpKeyWord_SelectedIndexChanged" />
        <anthem:TextBox ID="TxtFreeSearch" runat="server" SkinID="TxtStandard" Width="300px" />
        <anthem:ImageButton ID="ImgBtnExecuteFreeSearch" runat="server" SkinID="ImgBtnSqlRefresh" OnClick="ImgBtnExecuteFreeSearch_Click" />
        <anthem:ImageButton ID="ImgBtnSaveSerachKeyWord" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnSaveSerachKeyWord_Click" />
        <anthem:ImageButton ID="ImgBtnCancelSerachKeyWord" runat="server" SkinID="ImgBtnCancel" OnClick="ImgBtnCancelSerachKeyWord_Click" />
        <div id="div2" style="overflow: auto; width: 440px; height: 0px">
        <ae:GridView ID="GVResults" runat="server" AutoGenerateColumns="false" Width="420px" AllowSorting="true"
            DataKeyNames="ChoiceCode" RowClickEvent="Select" OnSelectedIndexChanging="GVResults_SelectedIndexChanging" OnSorting="GVResults_Sorting" OnRowDataBound="GVResults_RowDataBound">
            <Columns>
                <asp:TemplateField>
                    <HeaderTemplate><ae:CheckBox ID="chkSelectAll" runat="server" AutoPostBack="true" OnCheckedChanged="chkSelectAll_CheckedChanged" /></HeaderTemplate>
                    <ItemTemplate><ae:CheckBox ID="chkSelect" runat="server" AutoPostBack="true" OnCheckedChanged="chkSelect_OnCheckedChanged" /></ItemTemplate>
                    <ItemStyle Width="20px" />
                </asp:TemplateField>
                <asp:BoundField DataField="ChoiceLabel" SortExpression="ChoiceLabel" />
            </Columns>
        </ae:GridView>
        </div>
    </anthem:Panel>
    <anthem:Label ID="LblRequest" runat="server" SkinID="LblDetailTitle" />
    <anthem:TextBox ID="TxtRequest" runat="server" SkinID="TxtStandard" Width="380px" TextMode="MultiLine" />
    <anthem:ImageButton ID="ImgBtnExecuteRequest" runat="server" SkinID="ImgBtnSqlRefresh" OnClick="ImgBtnExecuteRequest_Click" />
    <radD:RadDockableObject ID="RadDockableObject1" runat="server" Width="440px">
        <ContentTemplate>
            <anthem:Panel ID="PnlSetting" runat="server" Width="440px">
                <anthem:Label ID="LblSelectedChoice" runat="server" SkinID="LblDetailTitle" />
                <anthem:Panel ID="PnlSettingData" runat="server" Width="440px">
                    <anthem:Label ID="LblAnalysisLinksAutomatic" runat="server" SkinID="LblStandard" />
                    <anthem:DropDownList ID="DrpAnalysisLinksAutomatic" runat="server" SkinID="DrpStandard" Width="200px" /><br />
                    <anthem:Label ID="LblAnalysisLinksInterractif" runat="server" SkinID="LblStandard" />
                    <anthem:DropDownList ID="DrpAnalysisLinksInterractif" runat="server" SkinID="DrpStandard" Width="200px" /><br />
                    <anthem:CheckBox ID="ChkPrecision" runat="server" AutoCallBack="true" OnCheckedChanged="ChkPrecision_CheckedChanged" />
                    <anthem:Label ID="LblPrecision" runat="server" SkinID="LblStandard" />
                    <anthem:TextBox ID="TxtPrecisionLabel" runat="server" SkinID="TxtStandard" Width="200px" />
                    <anthem:ImageButton ID="ImgBtnAdvancedSettingSave" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnAdvancedSettingSave_Click" />
                    <anthem:ImageButton ID="ImgBtnAdvancedSettinCancel" runat="server" SkinID="ImgBtnCancel" OnClick="ImgBtnAdvancedSettinCancel_Click" />
                </anthem:Panel>
            </anthem:Panel>
        </ContentTemplate>
    </radD:RadDockableObject>
</anthem:Panel>
<anthem:Panel ID="PnlQuestionView" runat="server" Width="440px">
    <radD:RadDockingZone ID="RadDockingZone0" runat="server" Width="440px">
        <radD:RadDockableObject ID="RadDockableObject0" runat="server" Width="440px">
            <ContentTemplate>
                <anthem:RadioButtonList ID="RbtTitleVisibility" runat="server" AutoCallBack="true" RepeatDirection="Horizontal" OnSelectedIndexChanged="RbtTitleVisibility_SelectedIndexChanged" />
                <anthem:RadioButtonList ID="RbtOrientation" runat="server" AutoCallBack="true" RepeatDirection="Horizontal" OnSelectedIndexChanged="RbtOrientation_SelectedIndexChanged" />
                <anthem:RadioButtonList ID="RbtReturnToLigne" runat="server" AutoCallBack="true" RepeatDirection="Horizontal" OnSelectedIndexChanged="RbtReturnToLigne_SelectedIndexChanged">
                    <asp:ListItem Value="0" Selected="True" /><asp:ListItem Value="1" />
                </anthem:RadioButtonList>
                <anthem:ImageButton ID="ImgBtnSaveDefaultValue" runat="server" SkinID="ImgBtnSave" OnClick="ImgBtnSaveDefaultValue_Click" />
                <anthem:ImageButton ID="ImgBtnCancelDefaultValue" runat="server" SkinID="ImgBtnCancel" OnClick="ImgBtnCancelDefaultValue_Click" />
                <uc1:Area ID="Area1" runat="server" />
            </ContentTemplate>
        </radD:RadDockableObject>
    </radD:RadDockingZone>
</anthem:Panel>
