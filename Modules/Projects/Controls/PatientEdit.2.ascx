<%@ Control Language="C#" AutoEventWireup="true" CodeFile="PatientEdit.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_PatientEdit" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="cc1" %>
<anthem:Panel ID="PnlEditPatient" runat="server" AutoUpdateAfterCallBack="true" Height="450px" Visible="true" Width="318px">
 <anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />    

  &nbsp; &nbsp; &nbsp;

        <anthem:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtn_mn_new" Enabled="False" OnClick="ImgBtnNew_Click" />
        <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
 </anthem:Panel>
 <anthem:Panel ID="PnlPatient" runat="server" SkinID="PnlWebPartDetail" Height="400px" Visible="true" Width="320px">
<table border="0" cellpadding="0" cellspacing="0">
    <tr>
        <td style="width: 150px">
                <asp:Label ID="LblName" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Prénom"></asp:Label><br />
            <anthem:TextBox ID="TxtName" runat="server" SkinID="TxtStandard" MaxLength="50" AutoUpdateAfterCallBack="true" Enabled="False" Style="position: static" Width="130px"></anthem:TextBox></td>
        <td style="width: 150px">
                <asp:Label ID="LblFirstName" runat="server" SkinID="LblStandard" Font-Bold="True" Text=""></asp:Label><br />
            <anthem:TextBox ID="TxtFirstName" runat="server" SkinID="TxtStandard" MaxLength="50" AutoUpdateAfterCallBack="true" Enabled="False" Width="130px"></anthem:TextBox></td>
    </tr>
    <tr>
        <td style="width: 150px">
                            <asp:Label ID="LblAge" runat="server" SkinID="LblStandard" Text="Code Patient" Font-Bold="True"></asp:Label><span style="font-size: 12pt;color: red">*</span><br />
             <cc1:DatePicker ID="DTPBirthDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            
            
            </td>
        <td style="width: 150px">
                     <asp:Label ID="LblSitiation" runat="server" SkinID="LblStandard" Text="Situation" Font-Bold="True"></asp:Label><br />
            <anthem:DropDownList ID="DrpSitiation" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Width="130px"></anthem:DropDownList></td>
    </tr>
    <tr>
        <td colspan="2">
                <asp:Label ID="LblSexe" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Sexe"></asp:Label><br />
            <anthem:DropDownList ID="DrpSexe" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Width="150px"></anthem:DropDownList></td>
    </tr>
    <tr>
        <td style="width: 150px">
                <asp:Label ID="LblDesease" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date de maladie"></asp:Label>
                    <br />
                    <cc1:DatePicker ID="DTPDeseaseDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
                
        </td>
        <td style="width: 150px">
                <asp:Label ID="LblHospitalization" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date d'hospitalisation"></asp:Label>
                    <br />
                    <cc1:DatePicker ID="DTPHospitalizationDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
               
        </td>
    </tr>
    <tr>
        <td style="width: 150px">
                <asp:Label ID="LblInscription" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date d'inscription"></asp:Label><span
                    style="color: #ff0000">*<br />
                    <cc1:DatePicker ID="DTPInscriptionDate" runat="server" Enabled="False" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
                </span>
        </td>
        <td style="width: 150px">
                <asp:Label ID="LblBeginTreatement" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date du début de traitement"></asp:Label><span
                    style="color: #ff0000">*<br />
                    <cc1:DatePicker ID="DTPBeginTreatementDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
                </span>
        </td>
    </tr>
    <tr>
        <td colspan="2">
                    <asp:Label ID="LblConfidentInfo" runat="server" SkinID="LblStandard" Text="ConfidentInfo" Font-Bold="False"></asp:Label><br />
                    <anthem:TextBox ID="TxtConfidentInfo" runat="server" SkinID="TxtStandardFilter" MaxLength="250" AutoUpdateAfterCallBack="true" Width="250px" Height="20px" TextMode="MultiLine"></anthem:TextBox></td>
    </tr>
    <tr>
        <td colspan="2" style="height: 19px">
            <anthem:CheckBox ID="ChkSign" runat="server" AutoUpdateAfterCallBack="true" Text="Consentement" TextAlign="Left" Font-Names="Verdana" Font-Size="11px" />&nbsp;
            <anthem:CheckBox ID="ChkSecurity" runat="server" AutoUpdateAfterCallBack="true" Enabled="False" Font-Names="Verdana" Font-Size="11px" Text="Securité totale" TextAlign="Left" />&nbsp;
            <anthem:CheckBox ID="ChkActive" runat="server" AutoUpdateAfterCallBack="true" Enabled="False" TextAlign="Left" Font-Names="Verdana" Font-Size="11px" /></td>
    </tr>
    <tr>
    <td colspan="2" valign="top">
    <anthem:Panel ID="PnlBreak" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
     <anthem:CheckBox ID="chkBrakFlag" runat="server" AutoUpdateAfterCallBack="true" AutoCallBack="true" Font-Names="Verdana" Font-Size="11px" Font-Bold="True" ForeColor="White" OnCheckedChanged="chkBrakFlag_CheckedChanged" />
    </anthem:Panel>
     </td>
    </tr>
    <tr>
        <td style="width: 150px">
            <anthem:Label ID="LblBreakDate" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="False" Text="Objet"></anthem:Label>
            <cc1:DatePicker ID="DTPBreakDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="0" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" /><anthem:Label ID="LblReturnDate" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Visible="False" Font-Bold="False" Text=""></anthem:Label><cc1:DatePicker ID="DTPReturnDate" runat="server" Visible="False" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="0" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            </td>
        <td style="width: 150px">
            <anthem:Label ID="LblBreakLabel" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="False" Text="Objet"></anthem:Label><br />
            <anthem:TextBox ID="TxtBreakLabel" runat="server" SkinID="TxtStandardFilter" MaxLength="150" AutoUpdateAfterCallBack="true" Width="150px" Height="20px" TextMode="MultiLine"></anthem:TextBox></td>
    </tr>
    
    <tr>
    <td colspan="2" valign="top">
    <anthem:Panel ID="PnlStop" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
     <anthem:CheckBox ID="chkStopFlag" runat="server" AutoUpdateAfterCallBack="true" AutoCallBack="true" Font-Names="Verdana" Font-Size="11px" Font-Bold="True" ForeColor="White" OnCheckedChanged="chkStopFlag_CheckedChanged" />
    </anthem:Panel>
     </td>
    </tr>
    <tr>
        <td colspan="2" style="height: 43px">
            <anthem:Label ID="LblStopDate" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="False" Text="Objet"></anthem:Label><br />
            <cc1:DatePicker ID="DTPStopDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="0" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" /></td>
    </tr>
    <tr>
        <td colspan="2">
            <anthem:Label ID="LblStopLabel" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="False" Text="Objet"></anthem:Label><br />
            <anthem:DropDownList ID="DrpStopLabel" runat="server" SkinID="DrpStandard" AutoUpdateAfterCallBack="true" Font-Size="10px" Width="310px"></anthem:DropDownList></td>
    </tr>
</table>
             <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtFirstName" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
             <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="TxtName" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
             
             <asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="DTPInscriptionDate" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
             <asp:RequiredFieldValidator ID="RequiredFieldValidator6" runat="server" ControlToValidate="DTPBeginTreatementDate" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>

    </anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="318px">
        <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" ForeColor="Red" Width="270px" Text=""></anthem:Label>&nbsp;</anthem:Panel>
</anthem:Panel>
