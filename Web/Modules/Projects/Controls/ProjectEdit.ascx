<%@ Control Language="C#" AutoEventWireup="true" EnableViewState="True" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProjectEdit" %>
<%@ Register Namespace="Anthem" Assembly="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="Privetec" %> 
       

<anthem:Panel ID="PnlEditProject" runat="server" Height="450px" Width="320px">
    <asp:Panel ID="PanelEditMenu" runat="server" Height="20px" HorizontalAlign="Left" SkinID="PnlMenu" Width="320px">
        <asp:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <asp:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <asp:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <asp:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <asp:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <asp:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />    

  &nbsp; &nbsp; &nbsp;
        <asp:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtn_mn_new" OnClick="ImgBtnNew_Click" />
        <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl1" runat="server" Height="450px" SkinID="PnlWebPartDetail" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px">
              <tr>
                <td colspan="2" style="width: 300px">
                    <asp:Label ID="LblTitleProject" runat="server" SkinID="LblDetailTitle"></asp:Label><br />
                </td>
               </tr>
               <tr>
                <td colspan="2" style="width: 300px">
                    <asp:Label ID="LblProductCode" runat="server" SkinID="LblStandard" Font-Bold="true"
                        Text="Produit :"></asp:Label><br />
                    <anthem:DropDownList ID="Drp_ProductCode" runat="server" SkinID="DrpStandard" Width="200px"
                         AutoUpdateAfterCallBack="True" Enabled="False"  ></anthem:DropDownList>
                </td>
            </tr>
                <tr>
                <td colspan="2" style="width: 300px">
                    <asp:Label ID="LblProjectCode" runat="server" SkinID="LblStandard" Font-Bold="true"
                        Text="Code :"></asp:Label><br />
                    <anthem:TextBox ID="TxtProjectCode" runat="server" MaxLength="50"
                        ReadOnly="True" AutoUpdateAfterCallBack="True" SkinID="TxtStandard" Width="200px" ></anthem:TextBox><anthem:Label ID="LblDataStatusLabel" runat="server" SkinID="LblStandard" Font-Bold="true"
                      AutoUpdateAfterCallBack="True" Text=""></anthem:Label><span style="color: #ff0000">*</span>
                    <anthem:RequiredFieldValidator ID="Val0" runat="server" 
                         ControlToValidate="TxtProjectCode" 
                        EnableClientScript="False"></anthem:RequiredFieldValidator>
                </td>
            </tr>
             <tr>
                <td colspan="2" style="width: 300px">
                    <asp:Label ID="LblProjectLabel" runat="server" SkinID="LblStandard" Font-Bold="true"
                        Text="Libellée :"></asp:Label><br />
                    <anthem:TextBox ID="TxtProjectLabel" runat="server" SkinID="TxtStandard" MaxLength="100"
                        AutoUpdateAfterCallBack="True" Height="20px"
                        Width="200px" ></anthem:TextBox><span style="color: #ff0000">*</span>
                    <anthem:RequiredFieldValidator ID="Val2" runat="server" 
                        ControlToValidate="TxtProjectLabel" EnableClientScript="False"></anthem:RequiredFieldValidator>
                </td>
            </tr>
            <tr>
               <td colspan="2" style="width: 300px">
                    <asp:Label ID="LblManager" runat="server" SkinID="LblStandard" Font-Bold="true" Text="Manager"></asp:Label><br />
                    <anthem:DropDownList ID="DrpManager" runat="server" SkinID="DrpStandard"
                        AutoUpdateAfterCallBack="True" Width="200px"></anthem:DropDownList>
                </td>
           </tr>
           
           <tr>
               <td colspan="2" style="width: 300px">
                    <anthem:Label ID="LblTimingFrequency" runat="server" Font-Bold="true"
                        SkinID="LblStandard" AutoUpdateAfterCallBack="True" Text="Manager"></anthem:Label><br />
                    <anthem:DropDownList ID="DrpTimingFrequency" runat="server"
                        SkinID="DrpStandard" Width="200px"></anthem:DropDownList>
                </td>
           </tr>
           
           <tr>
            <td colspan="2" style="width: 300px">
                <asp:Label ID="LblLaunchDate" runat="server" SkinID="LblStandard" Font-Bold="true"
                    Text=""></asp:Label><br />
                <Privetec:DatePicker ID="DTPLaunchDate" runat="server" CalendarPosition="Under" />
            </td>
        </tr>
        <tr>
            <td colspan="2">
                <asp:Label ID="LblUnitCapacity" runat="server" SkinID="LblStandard" Font-Bold="true"
                    Text="Cantenance par unité :"></asp:Label><br />
                <anthem:TextBox ID="TxtUnitCapacity" runat="server" MaxLength="4"
                    SkinID="TxtStandard" AutoUpdateAfterCallBack="True" ReadOnly="True" Width="30px"></anthem:TextBox><span style="color: #ff0000">*</span>
                 <anthem:RequiredFieldValidator ID="Val3" runat="server" 
                    ControlToValidate="TxtUnitCapacity" EnableClientScript="False"></anthem:RequiredFieldValidator>
                <anthem:DropDownList ID="DrpProprtioningUnit" runat="server" OnSelectedIndexChanged="DrpProprtioningUnit_SelectedIndexChanged"
                    SkinID="DrpStandard" Width="100px" AutoCallBack="True" Font-Size="10px"></anthem:DropDownList>
                <asp:Label ID="LblIn" runat="server" SkinID="LblStandard" Font-Bold="False" ForeColor="Red" Text="par :"></asp:Label>
                <anthem:DropDownList ID="DrpFormatProduct" runat="server" OnSelectedIndexChanged="DrpFormatProduct_SelectedIndexChanged"
                    SkinID="DrpStandard" Width="110px" Enabled="False" AutoCallBack="True" Font-Size="10px"></anthem:DropDownList>
                <asp:Label ID="LblProportioningType" runat="server" SkinID="LblStandard" Font-Bold="true"
                    Text="Type de dosage"></asp:Label><br />
                    <anthem:DropDownList ID="DrpProportioningType" runat="server"
                        SkinID="DrpStandard" AutoUpdateAfterCallBack="True" Width="150px" 
                        AutoCallBack="True" 
                        OnSelectedIndexChanged="DrpProportioningType_SelectedIndexChanged"></anthem:DropDownList>
                </td>
            </tr>
          </table>   
          <anthem:Panel ID="PnlQuantity" runat="server" AutoUpdateAfterCallBack="True">
         <table border="0" cellpadding="0" cellspacing="0" style="width: 300px">      
             <tr>
                <td style="width: 300px; height: 43px;">
                   <anthem:Label ID="LblOffered" runat="server" SkinID="LblStandard" Font-Bold="true"
                        Text="Offrir :"></anthem:Label><br />
                    <anthem:TextBox ID="TxtOfferedQuantity" runat="server" SkinID="TxtStandard" MaxLength="4"
                        AutoUpdateAfterCallBack="True" ReadOnly="True" Width="30px"></anthem:TextBox><span style="color: #ff0000">*</span>&nbsp;
                    <anthem:RequiredFieldValidator ID="Val4" runat="server" 
                        ControlToValidate="TxtOfferedQuantity" EnableClientScript="False"></anthem:RequiredFieldValidator>
                    <anthem:Label ID="LblOfferedQuantity" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="True"
                        Font-Bold="False" ForeColor="Red" Text="pour :"></anthem:Label>&nbsp;
                    <anthem:TextBox ID="TxtGivenQuantity" runat="server" SkinID="TxtStandard" ReadOnly="True"
                        MaxLength="4" AutoUpdateAfterCallBack="True" Width="30px"></anthem:TextBox><span style="color: #ff0000">*</span>
                    <anthem:RequiredFieldValidator ID="Val5" runat="server" 
                        ControlToValidate="TxtGivenQuantity" EnableClientScript="False"></anthem:RequiredFieldValidator>
                    <anthem:Label ID="LblGivenQuantity" runat="server" SkinID="LblStandard" Font-Bold="False"
                        ForeColor="Red" Text="Quantité offré :"></anthem:Label><br />
               </td> 
               </tr>
            </table>
            </anthem:Panel> 
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px">      
                <tr>
                <td  colspan="2" style="width: 300px">
                    <anthem:Label ID="LblAPHMailDeputy" runat="server" SkinID="LblStandard" Font-Bold="true"
                        AutoUpdateAfterCallBack="True" Text=""></anthem:Label><br />
                    <anthem:TextBox ID="TxtAPHMailDeputy" runat="server" SkinID="TxtStandard" TextMode="MultiLine"
                        Height="40px" Width="300px" AutoUpdateAfterCallBack="True"></anthem:TextBox>
                </td>
                </tr>
                <tr>
                <td colspan="2" style="width: 170px; height: 34px" valign="top">
                    
                    <asp:Label SkinID="LblStandard" ID="LblImage" runat="server" Text="Image"></asp:Label>
                    <input id="Upload" style="border-left-color: gainsboro;
                        border-bottom-color: gainsboro; border-top-style: groove; border-top-color: gainsboro;
                        border-right-style: groove; border-left-style: groove; height: 20px; border-bottom-style: groove;width:170px" 
                        type="file" name="Upload" runat="server" />
               </td>
               </tr>
               <tr>
                <td colspan="2" style="width: 170px; height: 34px" valign="top">
                <anthem:Image ID="ImgProject" runat="server" 
                        AutoUpdateAfterCallBack="True" Style="position: static" Visible="False" Width="130px" 
                        Height="40px" />
               </td>
               </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
        <asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red"
            Visible="true" Width="270px">        
        </asp:Label></asp:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlNewReferenciel" runat="server" Height="400px" Width="320px" Visible="False">
    <asp:Panel ID="PnlReferencielMenu" runat="server" Height="20px" HorizontalAlign="Left" SkinID="PnlMenu" Width="320px">
        <anthem:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save"
            OnClick="ImgBtnReferencielSave_Click" />
        <anthem:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" 
            OnClick="ImgBtnReferencielCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl" runat="server" Height="420px" SkinID="PnlWebPartDetail" Width="320px"
        HorizontalAlign="Left">
        <table border="0" cellpadding="0" cellspacing="0" style="position: static; height: 102px">
            <tr>
                <td style="width: 297px;" valign="top">
                <anthem:Label ID="LblTitle" runat="server" Font-Bold="False" SkinID="LblStandard"
                            Text="Title"></anthem:Label>
                </td>
            </tr>
            <tr>
                <td style="width: 297px;" valign="top">
                    <asp:Label ID="LblLabel" runat="server" Font-Bold="True" SkinID="LblStandard" Text="Label"></asp:Label><br />
                    <asp:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" MaxLength="250" Width="260px"></asp:TextBox><span style="font-size: 12pt; color: red">*</span>
                    <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server"  ErrorMessage="" 
                        ControlToValidate="TxtLabel" EnableClientScript="False"></asp:RequiredFieldValidator></td>
            </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
      <anthem:Label ID="LblDetailReferenciel" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red"
            Visible="true" Width="270px">        
        </anthem:Label></asp:Panel>
    </anthem:Panel>
