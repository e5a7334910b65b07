<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProjectNew" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="cc1" %>
<anthem:Panel ID="PnlNewProject" runat="server" Height="450px" Width="320px">
    <anthem:Panel ID="PanelEditMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
        <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
    </anthem:Panel>
    <anthem:Panel ID="Pnl1" runat="server" SkinID="PnlWebPartDetail" Height="450px" Width="320px">
        <table  border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px">
              <tr>
                <td colspan="2" style="width: 300px">
                    <anthem:Label ID="LblTitleProject" runat="server" SkinID="LblDetailTitle" AutoUpdateAfterCallBack="true" /><br />
                </td>
               </tr>
                 <tr>
                <td colspan="2" style="width: 300px">
                    <anthem:Label ID="LblProductCode" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Produit :" /><br />
                    <anthem:DropDownList ID="DrpProductCode" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="200px" OnSelectedIndexChanged="DrpProductCode_SelectedIndexChanged" />
                </td>
            </tr>
               <tr>
                <td colspan="2" style="width: 300px">
                    <anthem:Label ID="LblProjectCode" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Code :" /><br />
                    <anthem:TextBox ID="TxtProjectCode" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" MaxLength="50" Width="200px" /><span style="color: #ff0000">*</span>
                    <anthem:RequiredFieldValidator ID="Val0" runat="server" ControlToValidate="TxtProjectCode" EnableClientScript="False" />
                </td>
            </tr>
             <tr>
                <td  colspan="2" style="width: 300px">
                    <anthem:Label ID="LblProjectLabel" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Libellée :" /><br />
                    <anthem:TextBox ID="TxtProjectLabel" runat="server" SkinID="TxtStandard" MaxLength="100" AutoUpdateAfterCallBack="true" Height="20px" Width="200px" /><span style="color: #ff0000">*</span>
                    <anthem:RequiredFieldValidator ID="Val2" runat="server" ControlToValidate="TxtProjectLabel" EnableClientScript="False" />
                </td>
            </tr>
            <tr>
               <td colspan="2" style="width: 300px">
                    <anthem:Label ID="LblManager" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Manager" /><br />
                    <anthem:DropDownList ID="DrpManager" runat="server" SkinID="DrpStandard" Width="200px" />
                </td>
           </tr>
           
           <tr>
               <td colspan="2" style="width: 300px">
                    <anthem:Label ID="LblTimingFrequency" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Manager" /><br />
                    <anthem:DropDownList ID="DrpTimingFrequency" runat="server" SkinID="DrpStandard" Width="200px" />
                </td>
           </tr>
           
           
           
            <tr>
            <td colspan="2" style="width: 300px">
                <anthem:Label ID="LblLaunchDate" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Text="" Font-Bold="True" /><br />
                <cc1:DatePicker ID="DTPLaunchDate" runat="server" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" />
               </td>
        </tr>
        <tr>
            <td colspan="2">
            <anthem:Label ID="LblUnitCapacity" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Cantenance par unité :" /><br />
            <anthem:TextBox ID="TxtUnitCapacity" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" Width="30px" MaxLength="4" /><span style="color: #ff0000">*</span><anthem:DropDownList ID="DrpProprtioningUnit" runat="server" SkinID="DrpStandard" Font-Size="10px" Width="100px" AutoCallBack="true" OnSelectedIndexChanged="DrpProprtioningUnit_SelectedIndexChanged" />
                <anthem:RequiredFieldValidator ID="val3" runat="server" ControlToValidate="TxtUnitCapacity" EnableClientScript="False" />
                <anthem:Label ID="LblIn" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="False" ForeColor="Red" Text="par :" />
                <anthem:DropDownList ID="DrpFormatProduct" runat="server" SkinID="DrpStandard" Font-Size="10px" AutoCallBack="true" Width="110px" OnSelectedIndexChanged="DrpFormatProduct_SelectedIndexChanged" />
             </td>                
        </tr>
        </table>
          <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px">
          <tr>
                <td style="width: 300px">
                    <anthem:Label ID="LblProportioningType" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Type de dosage" /><br />
                    <anthem:DropDownList ID="DrpProportioningType" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="150px" OnSelectedIndexChanged="DrpProportioningType_SelectedIndexChanged" />
                </td>
        </tr>
         </table>
         <anthem:Panel ID="PnlQuantity" runat="server" AutoUpdateAfterCallBack="true">
         <table border="0" cellpadding="0" cellspacing="0" style="width: 300px">      
             <tr>
                <td style="width: 300px">
                    <anthem:Label ID="LblOffered" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="Offrir :" /><br />
                    <anthem:TextBox ID="TxtOfferedQuantity" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" MaxLength="4" Width="30px" /><span style="color: #ff0000">*</span>
                     <anthem:RequiredFieldValidator ID="Val4" runat="server" ControlToValidate="TxtOfferedQuantity" EnableClientScript="False" />
                    <anthem:Label ID="LblOfferedQuantity" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="False" ForeColor="Red" Text="pour :" />
                    <anthem:TextBox ID="TxtGivenQuantity" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" MaxLength="4" Width="30px" /><span style="color: #ff0000">*</span>
                    <anthem:RequiredFieldValidator ID="Val5" runat="server" ControlToValidate="TxtGivenQuantity" EnableClientScript="False" />
                    <anthem:Label ID="LblGivenQuantity" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" ForeColor="Red" Font-Bold="False" Text="Quantité offré :" /><br />
               </td> 
            </table>
         </anthem:Panel>
        <table border="0" cellpadding="0" cellspacing="0" style="width: 300px; height: 40px"> 
        <tr>
        <td  colspan="2" style="width: 300px">
            <anthem:Label ID="LblAPHMailDeputy" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="True" Text="" /><br />
            <anthem:TextBox ID="TxtAPHMailDeputy" runat="server" SkinID="TxtStandard" TextMode="MultiLine" AutoUpdateAfterCallBack="true" Height="40px" Width="300px" />
        </td>
       </tr>      
                <tr>
                <td colspan="2" style="width: 170px; height: 34px" valign="top">
                    
                    <asp:Label ID="LblImage" runat="server" SkinID="LblStandard" Text="Image" />
                    <anthem:FileUpload ID="Upload" runat="server" name="Upload" style="border-left-color: gainsboro;
                        border-bottom-color: gainsboro; border-top-style: groove; border-top-color: gainsboro;
                        border-right-style: groove; border-left-style: groove; height: 20px; border-bottom-style: groove;width:170px" type="file" />
               </td>
               </tr>
               <tr>
                <td colspan="2" style="width: 170px; height: 34px" valign="top">
                <anthem:Image ID="ImgProject" runat="server" Style="position: static" Width="130px" Height="40px" Visible="False" />
               </td>
               </tr>
        </table>
    </anthem:Panel>
    <anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
    <anthem:Label ID="LblDetail" runat="server" Font-Names="verdana" AutoUpdateAfterCallBack="true" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px" />
    </anthem:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlNewReferenciel" runat="server" Height="400px" Visible="False" Width="320px">
    <asp:Panel ID="PnlReferencielMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="320px">
        <anthem:ImageButton ID="ImgBtnReferencielSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnReferencielSave_Click" />
        <anthem:ImageButton ID="ImgBtnReferencielCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnReferencielCancel_Click" />
    </asp:Panel>
    <asp:Panel ID="Pnl" runat="server" SkinID="PnlWebPartDetail" Height="420px" HorizontalAlign="Left" Width="320px">
        <table border="0" cellpadding="0" cellspacing="0" style="position: static; height: 102px">
            <tr>
                <td style="width: 297px;" valign="top">
                <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Bold="False" Text="Title" />
                </td>
            </tr>
            <tr>
                <td style="width: 297px;" valign="top">
                    <asp:Label ID="LblLabel" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Label" /><br />
                    <anthem:TextBox ID="TxtLabel" runat="server" SkinID="TxtStandard" AutoUpdateAfterCallBack="true" MaxLength="250" Width="260px" /><span style="font-size: 12pt; color: red">*</span>
                    <anthem:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtLabel" EnableClientScript="False" ErrorMessage="" /></td>
            </tr>
        </table>
    </asp:Panel>
    <asp:Panel ID="PnlDetailReferenciel" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="320px">
      <anthem:Label ID="LblDetailReferenciel" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px" /></asp:Panel>
    </anthem:Panel>
