<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_CallCenterExceptionalView" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="RadDock.Net2" Namespace="Telerik.WebControls" TagPrefix="radD" %>
<%@ Register Src="Area.ascx" TagName="Area" TagPrefix="uc1" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="dp" %>
<radD:RadDockingManager ID="RDM" runat="server" ShowContentWhileDragging="false" EffectsEnabled="false" Skin="Privetec" EffectsDuration="0" EffectsUpdateRate="100" />

<anthem:Panel ID="PnlMenuPrincipale" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="1002px">
 <table border="0" cellpadding="0" cellspacing="0">
        <tr>
        <td valign="middle" align="left" style="height: 20px;width: 440px">
         <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnCancelTransparent" OnClick="ImgBtnPrevPage_Click" />
         <anthem:ImageButton ID="ImgBtnFiche" runat="server" SkinID="ImgBtnExportTransparent" Visible="false" />
          <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtnSaveTransparent" OnClick="ImgBtnSave_Click" />
         </td>
          <td valign="middle" align="right" style="height: 20px;width: 300px">
          <anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" OnClick="Editing_Click" />  
            <anthem:Image ID="ImgBtnCollapseAll" runat="server" SkinID="ImgCollapse" />
           <anthem:Image ID="ImgBtnExpandAll" runat="server" SkinID="ImgExpand" />
         </td>
         <td valign="middle" align="right" style="height: 20px;width: 300px"> 
        
        </td>
         <td valign="middle" align="right" style="height: 20px;width: 60px"> 
        <anthem:ImageButton ID="ImgBtnValidate" runat="server" SkinID="ImgBtnValidateTransparent" OnClick="ImgBtnValidate_Click" />
        <anthem:ImageButton ID="ImgBtnCollapse" runat="server" SkinID="ImgBtnCollapse" Visible="true" OnClick="ImgBtnCollapse_Click" /><anthem:ImageButton ID="ImgBtnExpand" runat="server" SkinID="ImgBtnExpand" Visible="false" OnClick="ImgBtnExpand_Click" />         
        </td>
</tr>
</table>
</anthem:Panel>
<anthem:Panel ID="PnlMobileHeader" runat="server" SkinID="PnlWebPartDetail" Height="40px" HorizontalAlign="Left" Width="1000px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 1000px; height: 20px">
        <tr>
         <td style="width: 320px; height: 20px;" valign="top" align="left">
        <anthem:Label ID="LblFixedProject" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataFixedProject" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label>
         </td>
         <td align="left" style="width: 220px; height: 20px;">
              <anthem:Label ID="LblHospitalDate" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataHospitalDate" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
         <td align="left" style="width: 260px; height: 20px;">
             <anthem:Label ID="LblEducator" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label>
             <anthem:Label ID="LblDataEducator" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
         <td align="left" style="width: 200px; height: 20px;">
             <anthem:Label ID="LblMedicalStruct" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataMedicalStruct" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
       </tr>
</table>
<table border="0" cellpadding="0" cellspacing="0" style="width: 1000px; height: 20px">
        <tr>
        
           <td style="width: 320px; height: 20px;" valign="top" align="left">
            <anthem:Label ID="LblStatus" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataStatus" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label></td>            
           <td style="width: 220px; height: 20px;" valign="top" align="left">
              <anthem:Label ID="LblAdesionDate" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataAdesionDate" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
          <td style="width: 260px; height: 20px;" valign="top" align="left">            
             <anthem:Label ID="LblCoordinateur" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataCoordinateur" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
         <td style="width: 200px; height: 20px;" valign="top" align="left"> 
             <anthem:Label ID="LblArea" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataArea" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
       </tr>
</table>
<table border="0" cellpadding="0" cellspacing="0" style="width: 1000px; height: 20px">
        <tr>
           <td style="width: 320px; height: 20px;" valign="top" align="left">
            <anthem:Label ID="LblConsentement" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="ChkConsentement" runat="server" SkinID="LblStandard"></anthem:Label></td>
        <td style="width: 260px; height: 20px;" valign="top" align="left">
            <anthem:Label ID="LblDoctor" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataDoctor" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label></td>
        <td style="width: 200px; height: 20px;" valign="top" align="left">
            &nbsp;
        </td>
       </tr>
       </table>
</anthem:Panel>
<anthem:Panel ID="PnlFixedHeader" runat="server" SkinID="PnlWebPartDetail" Height="50px" HorizontalAlign="Left" Width="1002px">
<table border="0" cellpadding="0" cellspacing="0">
<tr>
<td>
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td>
            <table border="0" cellpadding="0" cellspacing="0">
            <tr>
            <td>
            <anthem:Label ID="LblQcm" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Width="40px" Text="Form "></anthem:Label>&nbsp;&nbsp;    
            <anthem:DropDownList ID="DrpQcm" runat="server" SkinID="DrpStandard" Font-Size="9px" AutoCallBack="true" Width="140px" OnSelectedIndexChanged="DrpQcm_SelectedIndexChanged"></anthem:DropDownList>
            </td>
            <td style="height:20px;width:40px" align="left">
            <anthem:ImageButton ID="ImgBtnFirstForm" runat="server" SkinID="ImgBtnFirstForm" OnClick="ImgBtnFirstForm_OnClick" />
            <anthem:ImageButton ID="ImgBtnCurrentForm" runat="server" SkinID="ImgBtnCurrentForm" OnClick="ImgBtnCurrentForm_OnClick" />
            </td>
            </tr>
            </table>            
            </td>
            <td align="left" width="565px" style="height: 20px;" valign="top">
            <anthem:Label ID="LblPatient" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataFixedPatientCode" runat="server" SkinID="LblStandard" Font-Bold="true" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataFixedPatientFullName" runat="server" SkinID="LblStandard" Font-Bold="true" Font-Size="9px" Text=""></anthem:Label>
            <anthem:Label ID="LblFormStatus" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataFormStatus" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label>
            </td>            
        </tr>
    </table>
    <table border="0" cellpadding="0" cellspacing="0" style="width: 845px">
        <tr>
        <td align="left" width="280px">
            <anthem:Label ID="LblType" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Width="45px" Text=""></anthem:Label>&nbsp;   
            <anthem:DropDownList ID="DrpType" runat="server" SkinID="DrpStandard" Font-Size="9px" Height="18px" AutoCallBack="true" Width="140px" OnSelectedIndexChanged="DrpType_SelectedIndexChanged"></anthem:DropDownList>
       </td>
            <td align="left" width="400px">
                <anthem:Label ID="LblDatePrevu" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><anthem:Label ID="LblDataDatePrevu" runat="server" SkinID="LblStandard" Font-Size="9px" Text=""></anthem:Label>&nbsp;
                <anthem:Label ID="LblDateReel" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text=""></anthem:Label><dp:DatePicker ID="DTPShiftingDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" OnSelectionChanged="DTPShiftingDate_OnSelectionChanged" /></td>
            <td align="left" >
            <anthem:Label ID="LblQuotasPatient" runat="server" SkinID="LblDetailTitle" Font-Size="9px" Text="Quotas"></anthem:Label>
            <anthem:ImageButton ID="ImgBtnQuotasPatient" runat="server" SkinID="ImgBtnFirstForm" OnClick="ImgBtnQuotasPatient_Click" />
             </td>
        </tr>
    </table>
</td> 
<td rowspan="2" style="width: 150px; height: 20px;" valign="top">
<anthem:ImageButton ID="ImgProject" runat="server" Width="120px" Height="40px" OnClick="ImgProject_OnClick" />
</td>
</tr>
</table>
</anthem:Panel>
<div>
        <table border="0" cellpadding="0" cellspacing="0">
            <tr>
                <td style="width: 482px; height: 380px" valign="top">
                    <radD:RadDockingZone ID="RadDockingZone1" runat="server" Type="1" Width="482px">
                        <anthem:Panel ID="PnlRadDockingZone1" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea1" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>
                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:Image ID="ImgCollapseExpand1" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>
                        
                        <radD:RadDockableObject ID="RadDockableObject1" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                            <ContentTemplate>
                            <anthem:Panel ID="PnlRadDockingObject1" runat="server">
                                <uc1:Area ID="Area1" runat="server" />
                                </anthem:Panel>
                            </ContentTemplate>
                            <Commands>
                                <radD:RadDockableObjectCommand Enabled="false" Name="Expand" ToolTip="Expand" />
                                <radD:RadDockableObjectCommand Enabled="false" Name="Collapse" ToolTip="Collapse" />
                            </Commands>
                        </radD:RadDockableObject>
                        
                    </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone2" runat="server" Type="1" Width="482px">
                       <anthem:Panel ID="PnlRadDockingZone2" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea2" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">                        
                        <anthem:Image ID="ImgCollapseExpand2" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>
                      <radD:RadDockableObject ID="RadDockableObject2" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                            <ContentTemplate>
                            <anthem:Panel ID="PnlRadDockingObject2" runat="server">
                            <uc1:Area ID="Area2" runat="server" />
                            </anthem:Panel>
                            </ContentTemplate>
                        </radD:RadDockableObject>
                    </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone3" runat="server" Type="1" Width="482px">
                      <anthem:Panel ID="PnlRadDockingZone3" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea3" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:Image ID="ImgCollapseExpand3" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                       <radD:RadDockableObject ID="RadDockableObject3" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                           <ContentTemplate>
                           <anthem:Panel ID="PnlRadDockingObject3" runat="server">
                           <uc1:Area ID="Area3" runat="server" />
                           </anthem:Panel>
                           </ContentTemplate>
                       </radD:RadDockableObject>
                   </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone4" runat="server" Type="1" Width="482px">
                      <anthem:Panel ID="PnlRadDockingZone4" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea4" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:Image ID="ImgCollapseExpand4" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>
                       <radD:RadDockableObject ID="RadDockableObject4" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                           <ContentTemplate>
                           <anthem:Panel ID="PnlRadDockingObject4" runat="server">
                           <uc1:Area ID="Area4" runat="server" />
                           </anthem:Panel>
                           </ContentTemplate>
                       </radD:RadDockableObject>
                   </radD:RadDockingZone>
                </td>
                <td style="width: 482px; height: 380px"  valign="top">
                    <radD:RadDockingZone ID="RadDockingZone5" runat="server" Type="1" Width="482px">
                      <anthem:Panel ID="PnlRadDockingZone5" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea5" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:Image ID="ImgCollapseExpand5" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                        <radD:RadDockableObject ID="RadDockableObject5" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                            <ContentTemplate>
                            <anthem:Panel ID="PnlRadDockingObject5" runat="server">
                            <uc1:Area ID="Area5" runat="server" />
                            </anthem:Panel>
                            </ContentTemplate>
                        </radD:RadDockableObject>
                    </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone6" runat="server" Type="1" Width="482px">
                    <anthem:Panel ID="PnlRadDockingZone6" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea6" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">                        
                        <anthem:Image ID="ImgCollapseExpand6" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                   <radD:RadDockableObject ID="RadDockableObject6" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                       <ContentTemplate>
                       <anthem:Panel ID="PnlRadDockingObject6" runat="server">
                       <uc1:Area ID="Area6" runat="server" />
                       </anthem:Panel>
                       </ContentTemplate>
                   </radD:RadDockableObject>
                   </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone7" runat="server" Type="1" Width="482px">
                     <anthem:Panel ID="PnlRadDockingZone7" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea7" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:Image ID="ImgCollapseExpand7" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                    <radD:RadDockableObject ID="RadDockableObject7" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                        <ContentTemplate>
                        <anthem:Panel ID="PnlRadDockingObject7" runat="server">
                        <uc1:Area ID="Area7" runat="server" />
                        </anthem:Panel>
                        </ContentTemplate>
                    </radD:RadDockableObject>
                   </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone8" runat="server" Type="1" Width="482px">
                    <anthem:Panel ID="PnlRadDockingZone8" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea8" runat="server" ForeColor="White" Font-Bold="true" Font-Size="11px" Font-Underline="true" Font-Names="verdana" Text=""></anthem:Label>                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:Image ID="ImgCollapseExpand8" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                    <radD:RadDockableObject ID="RadDockableObject8" runat="server" Height="120px" Width="482px" DockingMode="0" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="1">
                        <ContentTemplate>
                        <anthem:Panel ID="PnlRadDockingObject8" runat="server">
                        <uc1:Area ID="Area8" runat="server" />
                        </anthem:Panel>
                        </ContentTemplate>
                    </radD:RadDockableObject>
                   </radD:RadDockingZone>
                </td>
            </tr>
        </table>
</div>
<anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="1002px">
</anthem:Panel>
