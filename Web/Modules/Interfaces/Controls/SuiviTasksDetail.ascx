<%@ Control Autoeventwireup="true" Language="C#" Inherits="Modules.Interfaces.Controls.Modules_Interfaces_Controls_SuiviTasksDetail"
    %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<anthem:Panel ID="PnlPlanificationsTasksDetailMenu" runat="server" Width="974px" SkinID="PnlMenu"
    Height="20px" HorizontalAlign="Right">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px;height: 20px;">
        <tr>
            <td style="height: 20px;width:800px" valign="middle" align="left">
            <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Text=""></anthem:Label>
            </td>
            <td align="right" style="width:174px; height: 20px;" valign="middle">
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlPlanificationTasksDetailsForm" runat="server" Visible="True" Width="972px" Height="140px" SkinID="PnlWebPartDetail">
 <table border="0" cellpadding="" cellspacing="5" style="width: 972px; height: 69px">
            <tr style="height:69px">
                <td style="width: 320px;height:23px"  valign="top">
                    <anthem:Label ID="LblFormDetail1" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
                </td>
                <td style="width: 320px;height:23px" valign="top">
                    <anthem:Label ID="LblFormDetail2" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
                </td>
                <td style="width: 320px;height:23px" valign="top">
                    <anthem:Label ID="LblFormDetail3" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
                </td>
            </tr>
        </table>   
</anthem:Panel>
<anthem:Panel ID="PnlPlanificationTasksDetailsEvent" runat="server" Width="972px" Height="140px" Visible="False" SkinID="PnlWebPartDetail">
<table border="0" cellpadding="0" style="height:70px" cellspacing="5">
        <tr>
            <td style="width: 956px; height:70px;font-family:Verdana;font-size:11px"   valign="bottom">
             <anthem:Label ID="LblDetail" runat="server" Text=""  Visible="false" ></anthem:Label>
                  <anthem:Panel ID="PnlView" runat="server">
                      <table border="0" cellpadding="0" cellspacing="0" style="height:60px">
                          <tr>
                              <td align="left" style="width: 150px" valign="top">
                               <anthem:Label ID="LblEventDate" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 200px" valign="top">
                                 <anthem:Label ID="LblDataEventDate" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px" valign="top">
                              <anthem:Label ID="LblEventLabel" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 250px" valign="top">
                              <anthem:Label ID="LblDataEventLabel" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px" valign="top">
                              <anthem:Label ID="LblCallingRoleLabel" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 150px"   valign="top">
                              <anthem:Label ID="LblDataCallingRoleLabel" runat="server" SkinID="LblDetailData" /></td>
                          </tr>
                          <tr>
                              <td align="left" style="width: 100px" valign="top">
                              <anthem:Label ID="LblCallingActorLabel" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 150px" valign="top">
                              <anthem:Label ID="LblDataCallingActorLabel" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px" valign="top">
                                  <anthem:Label ID="LblConcerningRoleLabel" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 250px" valign="top">
                                  <anthem:Label ID="LblDataConcerningRoleLabel" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px" valign="top">
                                  <anthem:Label ID="LblConcerningActorLabel" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 150px"   valign="top">
                                  <anthem:Label ID="LblDataConcerningActorLabel" runat="server" SkinID="LblDetailData" /></td>
                          </tr>
                          <tr>
                              <td align="left" style="width: 100px" valign="top">
                              <anthem:Label ID="LblCreatedBy" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 150px" valign="top">
                              <anthem:Label ID="LblDataCreatedBy" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px" valign="top">
                              <anthem:Label ID="LblCreatedDate" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 250px" valign="top">
                              <anthem:Label ID="LblDataCreatedDate" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px" valign="top">
                              <anthem:Label ID="LblModifiedBy" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 150px"   valign="top">
                              <anthem:Label ID="LblDataModifiedBy" runat="server" SkinID="LblDetailData" /></td>
                          </tr>
                          <tr>
                              <td align="left" style="width: 100px;" valign="top">
                              <anthem:Label ID="LblCategoryLabel" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" style="width: 150px;" valign="top">
                               <anthem:Label ID="LblDataCategoryLabel" runat="server" SkinID="LblDetailData" /></td>
                              <td align="left" style="width: 150px; " valign="top">
                              <anthem:Label ID="LblStatus" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" valign="top" colspan="3">
                              <anthem:Label ID="LblDataStatus" runat="server" SkinID="LblDetailData" /></td>
                          </tr>
                          <tr>
                              <td align="left" style="width: 100px" valign="top">
                               <anthem:Label ID="LblComment" runat="server" Text="" SkinID="LblDetailTitle"></anthem:Label></td>
                              <td align="left" colspan="5" valign="top">
                              <anthem:Label ID="LblDataComment" runat="server" SkinID="LblDetailData" /></td>
                          </tr>
                      </table>
                      
                    </anthem:Panel>  
            </td>       
            <td  valign="top" style="width: 900px" align="left">
          
        </tr>
</table>
</anthem:Panel>
<anthem:Panel ID="PnlPlanificationTasksDetailsFup" runat="server" Width="974px" Height="140px" Visible="False" SkinID="PnlWebPartDetail">
<table border="0" cellpadding="" cellspacing="5" style="width: 972px; height: 69px">
            <tr style="height:69px">
                <td style="width: 320px;height:23px"  valign="top">
                    <anthem:Label ID="LblFollowUpDetail1" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
                </td>
                <td style="width: 320px;height:23px" valign="top">
                    <anthem:Label ID="LblFollowUpDetail2" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
                </td>
                <td style="width: 320px;height:23px" valign="top">
                    <anthem:Label ID="LblFollowUpDetail3" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
                </td>
            </tr>
        </table>    
</anthem:Panel>
<anthem:Panel ID="PnlDetailErrorMenu" runat="server" Width="974px" SkinID="PnlMenu"
    Visible="False" Height="20px" HorizontalAlign="Right">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px;height: 20px;">
        <tr>
            <td style="height: 20px;width:250px" valign="middle" align="left">
            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
            <anthem:ImageButton ID="ImgBtnDebut" runat ="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat ="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv"  runat ="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat ="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
            </td>
            <td style="height: 22px;" valign="top" align="left">
            <anthem:Label ID="LblStatusDetailDataError" runat="server" SkinID="LblStandard" Font-Size="10px"
                    ForeColor="White" AutoUpdateAfterCallBack="True" />
            <anthem:Label ID="LblSeparator" Font-Size="10px" runat="server" Text="" SkinID="LblStandard" Width="10px" AutoUpdateAfterCallBack="True"
                    ForeColor="White"></anthem:Label>
            <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px"
                    ForeColor="White" AutoUpdateAfterCallBack="True" />
            
            </td>
            <td align="right" style="height: 20px;width:25px">
                
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlDetailError" runat="server" Width="974px" Height="130px" SkinID="PnlWebPartDetail"
    Visible="False">
<div id="div0" style="OVERFLOW: auto; WIDTH: 972px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 130px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos0();">
<anthemext:GridView ID="GVDetailErrors" runat="server"
        AllowPaging="True" PagerSettings-Visible="False" AllowSorting="True"
        Width="974px" AutoGenerateColumns="True" RowClickEvent="OnClick" HeaderStyle-HorizontalAlign="Left"
        HeaderStyle-CssClass="ms-formlabel FixedHeader" OnRowDataBound="GVDetailErrors_RowDataBound" OnSorting="GVDetailErrors_Sorting" OnSelectedIndexChanging="GVDetailErrors_SelectedIndexChanging">
    </anthemext:GridView>
</div> 
</anthem:Panel>
