<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Parameters_Controls_TreatmentDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlTreatmentDetail" runat="server" SkinID="PnlWebPartDetail" Width="173px">
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="25px" HorizontalAlign="Right" Width="173px">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
        <td align="right" style="width: 165px; height: 15px">
            <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" ForeColor="White" Font-Bold="True" Text=""></anthem:Label>
            </td>
            <td style="width: 20px; height: 15px" align="right">
                <skm:Menu ID="MnuDetail" runat="server" OnMenuItemClick="MnuDetail_MenuItemClick"></skm:Menu>
            </td>
        </tr>
    </table>
</anthem:Panel>
    <anthem:Panel ID="PnlDetail" runat="server" Height="417px" HorizontalAlign="Center" Style="position: static" Width="173px" Visible="False">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td>
            <table border="0" cellpadding="0" cellspacing="0">
                <tr>
                 <td style="width: 165px">
                 <anthem:Label ID="LblImgMnuImage" runat="server" SkinID="LblDetailTitle" AutoUpdateAfterCallBack="True" Text=""></anthem:Label><br />
                 <anthem:Image ID="ImgMnuImage" runat="server" AutoUpdateAfterCallBack="True" /><br /><br />
                 </td>
                </tr>
               <tr>
                <td style="width: 165px;height:200px;font-family:Verdana;font-size:11px"   valign="bottom">
                    <anthem:Label ID="LblDetail" runat="server" Text="" Visible="False"></anthem:Label>
                    <anthem:DataList ID="lstData" runat="server" AutoUpdateAfterCallBack="True">
                <ItemTemplate>
                    <anthem:Label ID="LblTreatmentCode" runat="server" SkinID="LblDetailTitle" Text="Code"></anthem:Label><anthem:Label ID="LblDataTreatmentCode" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.TreatmentCode"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblTreatmentLabel" runat="server" SkinID="LblDetailTitle" Text="Label"></anthem:Label><anthem:Label ID="LblDataTreatmentLabel" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.TreatmentLabel"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblThemeLabel" runat="server" SkinID="LblDetailTitle" Text="Code"></anthem:Label><anthem:Label ID="LblDataThemeLabel" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.ThemeLabel"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblDefaultViewLabel" runat="server" SkinID="LblDetailTitle" Text="Label"></anthem:Label><anthem:Label ID="LblDataDefaultViewLabel" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.DefaultViewLabel"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblCreatedBy" runat="server" SkinID="LblDetailTitle" Text="CreatedBy"></anthem:Label><anthem:Label ID="LblDataCreatedBy" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.CreatedBy"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblCreatedDate" runat="server" SkinID="LblDetailTitle" Text="CreatedDate"></anthem:Label><anthem:Label ID="LblDataCreatedDate" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.CreatedDate"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblModifiedBy" runat="server" SkinID="LblDetailTitle" Text="ModifiedBy"></anthem:Label><anthem:Label ID="LblDataModifiedBy" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.ModifiedBy"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblModifiedDate" runat="server" SkinID="LblDetailTitle" Text="ModifiedDate"></anthem:Label><anthem:Label ID="LblDataModifiedDate" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.ModifiedDate"))) %>'></anthem:Label><br />
                    </ItemTemplate>
                    </anthem:DataList>   
                    
                </td>
            </tr>
            </table>                
            </td>
            </tr>
    </table>
    </anthem:Panel>
</anthem:Panel>
