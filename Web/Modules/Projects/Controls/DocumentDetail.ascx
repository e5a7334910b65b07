<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_DocumentDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlGlobalDetail" runat="server" SkinID="PnlWebPartDetail" Width="173px">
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
<anthem:Panel ID="PnlDetail" runat="server" Visible="false" Height="417px" HorizontalAlign="Left" Width="173px">
<table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td>
                    <anthem:Label ID="LblDetail" runat="server" Text=""></anthem:Label>
                    <anthem:Panel ID="PnlView" runat="server" Width="160px">
                    <anthem:DataList ID="lstData" runat="server" AutoUpdateAfterCallBack="true">
                        <ItemTemplate>
                    <anthem:Label ID="LblName" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataName" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.Name"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblLength" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataLength" runat="server" SkinID="LblDetailData" Text='<%# DataBinder.Eval(Container, "DataItem.Length") %>'></anthem:Label><br />
                    <anthem:Label ID="LblAccesCode" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataAccesCode" runat="server" SkinID="LblDetailData" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(DataBinder.Eval(Container, "DataItem.AccesLabel"))) %>'></anthem:Label><br />
                    <anthem:Label ID="LblCreatedDate" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataCreatedDate" runat="server" SkinID="LblDetailData" Text='<%# DataBinder.Eval(Container, "DataItem.CreatedDate") %>'></anthem:Label><br />
                    <anthem:Label ID="LblModifiedDate" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataModifiedDate" runat="server" SkinID="LblDetailData" Text='<%# DataBinder.Eval(Container, "DataItem.ModifiedDate") %>'></anthem:Label><br />
                    <anthem:Label ID="LblLastAccessDate" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataLastAccessDate" runat="server" SkinID="LblDetailData" Text='<%# DataBinder.Eval(Container, "DataItem.LastAccessDate") %>'></anthem:Label><br />
                    </ItemTemplate>
                    </anthem:DataList>
                    </anthem:Panel>
            </td>
        </tr>
</table>
</anthem:Panel>
</anthem:Panel>  
