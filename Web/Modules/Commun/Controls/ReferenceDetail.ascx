<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Commun_Controls_ReferenceDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="25px" HorizontalAlign="Right" Width="173px">
     <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td align="right" style="width: 165px; height: 15px">
            <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" ForeColor="White" Font-Bold="True" Text=""></anthem:Label>
            </td>
            <td align="right" style="width: 20px; height: 15px">
                <skm:Menu ID="MnuDetail" runat="server" OnMenuItemClick="MnuDetail_MenuItemClick"></skm:Menu>
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlWebPartDetail" Visible="false" Height="417px" HorizontalAlign="Left" Width="173px">
<table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td>
                    <anthem:Label ID="LblDetail" runat="server" Visible="false" Text="" AutoUpdateAfterCallBack="true"></anthem:Label>
                    <anthem:DataList ID="lstData" runat="server" AutoUpdateAfterCallBack="true">
                <ItemTemplate>
                    <anthem:Label ID="LblCode" runat="server" SkinID="LblDetailTitle" Text="Code"></anthem:Label><anthem:Label ID="LblDataCode" runat="server" SkinID="LblDetailData" Text='<%# System.Web.HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.Code"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblKeyWord" runat="server" SkinID="LblDetailTitle" Text="KeyWord"></anthem:Label><anthem:Label ID="LblDataKeyWord" runat="server" SkinID="LblDetailData" Text='<%# System.Web.HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.KeyWord"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblLabel" runat="server" SkinID="LblDetailTitle" Text="Label"></anthem:Label><anthem:Label ID="LblDataLabel" runat="server" SkinID="LblDetailData" Text='<%# System.Web.HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.Label"))) %>'></anthem:Label><br />
                     <anthem:Label ID="LblCreatedBy" runat="server" SkinID="LblDetailTitle" Text="CreatedBy"></anthem:Label><anthem:Label ID="LblDataCreatedBy" runat="server" SkinID="LblDetailData" Text='<%# System.Web.HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.CreatedBy"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblCreatedDate" runat="server" SkinID="LblDetailTitle" Text="CreatedDate"></anthem:Label><anthem:Label ID="LblDataCreatedDate" runat="server" SkinID="LblDetailData" Text='<%# DataBinder.Eval(Container, "DataItem.CreatedDate") %>'></anthem:Label><br />
                    <anthem:Label ID="LblModifiedBy" runat="server" SkinID="LblDetailTitle" Text="ModifiedBy"></anthem:Label><anthem:Label ID="LblDataModifiedBy" runat="server" SkinID="LblDetailData" Text='<%# System.Web.HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.ModifiedBy"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblModifiedDate" runat="server" SkinID="LblDetailTitle" Text="ModifiedDate"></anthem:Label><anthem:Label ID="LblDataModifiedDate" runat="server" SkinID="LblDetailData" Text='<%# DataBinder.Eval(Container, "DataItem.ModifiedDate") %>'></anthem:Label><br />
                    </ItemTemplate>
                    </anthem:DataList> 
                    
            </td>
        </tr>
</table>
</anthem:Panel>
