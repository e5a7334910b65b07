<%@ Control Language="C#" AutoEventWireup="true" CodeFile="ProjectHeader.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProjectHeader" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlMenuActionPlan" runat="server" SkinID="PnlMenu" Height="25px" HorizontalAlign="Right" Width="974px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px">
        <tr>
            <td align="right">
                <skm:Menu ID="MnuActionPlans" runat="server" OnMenuItemClick="MnuActionPlans_MenuItemClick" />
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlActionPlan" runat="server" Width="974px">
       <table border="0" cellpadding="0" cellspacing="0" style="width: 974px">
    <tr>
        <td style="width: 230px; height: 20px">
            <anthem:DropDownList ID="DrpProject" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="195px" OnSelectedIndexChanged="DrpProject_SelectedIndexChanged" />
        </td>
        <td style="width: 280px; height: 20px">
         <anthem:Label ID="LblProduct" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label>
        <anthem:Label ID="LblDataProduct" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
        </td>        
        <td style="width: 150px; height: 20px">
            <anthem:Label ID="LblResponsible" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label>
        </td>
        <td colspan="3" style="height: 20px">
            <anthem:Label ID="LblDataResponsible" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
        </td>
        <td style="width: 184px; height: 20px" rowspan="2" align="right">
        <anthem:Image ID="ImgProject" runat="server" Width="130px" ImageUrl="../../../Images/Logo/logo_lantus.bmp" Height="40px" />
         </td>
    </tr>
    <tr>       
        <td style="width: 230px">
         <anthem:Label ID="LblTimingFrequency" runat="server" SkinID="LblDetailTitle" Font-Size="10px" Text=""></anthem:Label>
        <anthem:Label ID="LblDataTimingFrequency" runat="server" SkinID="LblStandard" Font-Size="11px" Text=""></anthem:Label>
        </td>
        <td style="width: 280px">
        <anthem:Label ID="LblLaunchDate" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label>
        <anthem:Label ID="LblDataLaunchDate" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
        </td>
        <td style="width: 150px">
        <anthem:Label ID="LblStatusLabel" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label>&nbsp;
        </td>
        <td colspan="3">
        <anthem:Label ID="LblDataStatusLabel" runat="server" SkinID="LblStandard" Text=""></anthem:Label></td>
        
    </tr>
</table>
    </anthem:Panel>
