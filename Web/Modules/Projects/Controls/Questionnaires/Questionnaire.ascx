<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Questionnaire" %>
<%@ Register Assembly="RadDock.Net2" Namespace="Telerik.WebControls" TagPrefix="radD" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<%@ Register Src="Area.ascx" TagName="Area" TagPrefix="uc1" %>
<radD:RadDockingManager ID="RDM" runat="server" ShowContentWhileDragging="False" EffectsEnabled="False" Skin="Privetec" EffectsDuration="0" EffectsUpdateRate="100" />

<anthem:Panel ID="PnlMenuPrincipale" runat="server" SkinID="PnlMenu" HorizontalAlign="Left" Width="990px">
  <table cellpadding="0" cellspacing="0">
        <tr>
          <td valign="middle" align="left" style="height: 20px;width: 456px">
           <anthem:ImageButton ID="ImgBtnFiche" runat="server" SkinID="ImgBtnExport" Visible="False" />
           <anthem:ImageButton ID="ImgBtnCopyForm" runat="server" SkinID="ImgBtnCopy1" OnClick="ImgBtnCopyForm_Click" />
           <anthem:ImageButton ID="ImgBtnPasteForm" runat="server" SkinID="ImgBtnPaste1" OnClick="ImgBtnPasteForm_Click" />
           <anthem:ImageButton ID="ImgBtnAperçu" runat="server" SkinID="ImgBtnVisu" Visible="False" OnClick="ImgBtnAperçu_Click" />
           <anthem:ImageButton ID="ImgBtnReorganiser" runat="server" SkinID="ImgBtnReorganiser" Width="22px" Height="22px" OnClick="ImgBtnReorganiser_Click" />
           <anthem:ImageButton ID="ImgBtnMAZ" runat="server" SkinID="ImgBtnMAZ1" Width="22px" Height="22px" OnClick="ImgBtnMAZ_Click" />
           &nbsp;&nbsp;
           <anthem:Image ID="ImgBtnCollapseAll" runat="server" SkinID="ImgCollapse" />
           <anthem:Image ID="ImgBtnExpandAll" runat="server" SkinID="ImgExpand" />
           </td>
          <td valign="middle" align="right" style="height: 20px;width: 533px">
          <skm:Menu ID="MFormHeader" runat="server" OnMenuItemClick="MFormHeader_MenuItemClick" />
          </td>
</tr>
</table>
</anthem:Panel>
<anthem:Panel ID="PnlHeader" runat="server" Width="990px">
       <table border="0" cellpadding="0" cellspacing="0" style="width: 990px">
    <tr>
        <td style="width: 226px; height: 20px" align="left">
            <anthem:DropDownList ID="DrpProject" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="195px" OnSelectedIndexChanged="DrpProject_SelectedIndexChanged" />
        </td>
        <td style="width: 280px; height: 20px" align="left">
         <anthem:Label ID="LblProduct" runat="server" SkinID="LblDetailTitle" Text="" />
        <anthem:Label ID="LblDataProduct" runat="server" SkinID="LblStandard" Text="" />
        </td>        
        <td style="width: 120px; height: 20px" align="left">
            <anthem:Label ID="LblResponsible" runat="server" SkinID="LblDetailTitle" Text="" />
        </td>
        <td style="width: 120px; height: 20px" colspan="2" align="left">
            <anthem:Label ID="LblDataResponsible" runat="server" SkinID="LblStandard" Text="" />
        </td>
        <td style="width: 20px; height: 20px">
        </td>
        <td style="width: 184px; height: 20px" rowspan="2" align="right">
        <anthem:Image ID="ImgProject" runat="server" Width="130px" Height="40px" />
         </td>
    </tr>
    <tr>       
        <td style="width: 226px" align="left">
         <anthem:DropDownList ID="DrpQcm" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="195px" OnSelectedIndexChanged="DrpQcm_SelectedIndexChanged" />
        </td>
        <td style="width: 280px" align="left">
        <anthem:Label ID="LblLaunchDate" runat="server" SkinID="LblDetailTitle" Text="" />
        <anthem:Label ID="LblDataLaunchDate" runat="server" SkinID="LblStandard" Text="" />
        </td>
        <td style="width: 150px" align="left">
        <anthem:Label ID="LblStatusLabel" runat="server" SkinID="LblDetailTitle" Text="" />
        <anthem:Label ID="LblDataStatusLabel" runat="server" SkinID="LblStandard" Text="" />
        </td>
        <td style="width: 120px">
        </td>
        <td style="width: 20px">
        </td>
        <td style="width: 100px">
         </td>
        
    </tr>
</table>
</anthem:Panel>
<div>
        <table border="0" cellpadding="0" cellspacing="0">
            <tr>
                <td style="width: 482px; height: 380px" valign="top">
                    <radD:RadDockingZone ID="RadDockingZone1" runat="server" Type="Horizontal" Width="482px">
                        <anthem:Panel ID="PnlRadDockingZone1" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea1" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />
                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ1" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="1" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut1" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="1" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste1" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="1" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit1" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand1" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>
                        <radD:RadDockableObject ID="RadDockableObject1" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                            <ContentTemplate>
                             <uc1:Area ID="Area1" runat="server" />    
                            </ContentTemplate>
                        </radD:RadDockableObject>
                    </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone2" runat="server" Type="Horizontal" Width="482px">
                       <anthem:Panel ID="PnlRadDockingZone2" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea2" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ2" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="2" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut2" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="2" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste2" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="2" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit2" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand2" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>
                      <radD:RadDockableObject ID="RadDockableObject2" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                            <ContentTemplate>
                             <uc1:Area ID="Area2" runat="server" />
                            </ContentTemplate>
                        </radD:RadDockableObject>
                    </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone3" runat="server" Type="Horizontal" Width="482px">
                      <anthem:Panel ID="PnlRadDockingZone3" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea3" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ3" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="3" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut3" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="3" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste3" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="3" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit3" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand3" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                       <radD:RadDockableObject ID="RadDockableObject3" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                           <ContentTemplate>
                            <uc1:Area ID="Area3" runat="server" />
                           </ContentTemplate>
                       </radD:RadDockableObject>
                   </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone4" runat="server" Type="Horizontal" Width="482px">
                      <anthem:Panel ID="PnlRadDockingZone4" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea4" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ4" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="4" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut4" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="4" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste4" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="4" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit4" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand4" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>
                       <radD:RadDockableObject ID="RadDockableObject4" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                           <ContentTemplate>
                            <uc1:Area ID="Area4" runat="server" />
                           </ContentTemplate>
                       </radD:RadDockableObject>
                   </radD:RadDockingZone>
                </td>
                <td style="width: 482px; height: 380px"  valign="top">
                    <radD:RadDockingZone ID="RadDockingZone5" runat="server" Type="Horizontal" Width="482px">
                      <anthem:Panel ID="PnlRadDockingZone5" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea5" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ5" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="5" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut5" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="5" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste5" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="5" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit5" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand5" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                        <radD:RadDockableObject ID="RadDockableObject5" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                            <ContentTemplate>
                             <uc1:Area ID="Area5" runat="server" />
                            </ContentTemplate>
                        </radD:RadDockableObject>
                    </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone6" runat="server" Type="Horizontal" Width="482px">
                    <anthem:Panel ID="PnlRadDockingZone6" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea6" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ6" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="6" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut6" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="6" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste6" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="6" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit6" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand6" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                   <radD:RadDockableObject ID="RadDockableObject6" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                       <ContentTemplate>
                        <uc1:Area ID="Area6" runat="server" />
                       </ContentTemplate>
                   </radD:RadDockableObject>
                   </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone7" runat="server" Type="Horizontal" Width="482px">
                     <anthem:Panel ID="PnlRadDockingZone7" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea7" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ7" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="7" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut7" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="7" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste7" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="7" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit7" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand7" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                    <radD:RadDockableObject ID="RadDockableObject7" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                        <ContentTemplate>
                         <uc1:Area ID="Area7" runat="server" />
                        </ContentTemplate>
                    </radD:RadDockableObject>
                   </radD:RadDockingZone>
                    <radD:RadDockingZone ID="RadDockingZone8" runat="server" Type="Horizontal" Width="482px">
                    <anthem:Panel ID="PnlRadDockingZone8" runat="server" Height="16px" HorizontalAlign="Right" CssClass="ExtendRadDockableObjectTitle" Width="483px">
                        <table border="0" cellpadding="0" cellspacing="0" style="width: 482px">
                        <tr>
                        <td style="width: 382px; height: 18px" align="left">
                        <anthem:Label ID="LblArea8" runat="server" ForeColor="White" Font-Bold="True" Font-Size="11px" Font-Underline="True" Font-Names="verdana" Text="" />                        </td>
                        <td style="width: 100px; height: 18px" valign="middle" align="right">
                        <anthem:ImageButton ID="ImgBtnMAZ8" runat="server" SkinID="ImgBtnMAZ" Height="16px" CommandArgument="8" OnClick="ImgBtnMAZ1_Click" />
                        <anthem:ImageButton ID="ImgBtnCut8" runat="server" SkinID="ImgBtnCopy" Height="16px" CommandArgument="8" OnClick="ImgBtnCut1_Click" />
                        <anthem:ImageButton ID="ImgBtnPaste8" runat="server" SkinID="ImgBtnPaste" Height="16px" CommandArgument="8" OnClick="ImgBtnPaste1_Click" />
                        <anthem:Image ID="ImgEdit8" runat="server" SkinID="ImgEditGrid" Height="16px" />
                        
                        <anthem:Image ID="ImgCollapseExpand8" runat="server" SkinID="ImgCollapseExpand" Height="16px" />
                        </td>
                        </tr>
                        </table>
                        </anthem:Panel>

                    <radD:RadDockableObject ID="RadDockableObject8" runat="server" Height="120px" Width="482px" DockingMode="None" OnClientDragEnd="GetObjectInfo(this.id)" OnClientDrop="SetObjectPos(this.id)" AllowedDockingZoneTypes="Horizontal">
                        <ContentTemplate>
                        <uc1:Area ID="Area8" runat="server" />
                        </ContentTemplate>
                    </radD:RadDockableObject>
                   </radD:RadDockingZone>
                </td>
            </tr>
        </table>
</div>
