<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Interfaces.Controls.Modules_Interfaces_Controls_ProjectHeader" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<anthem:Panel ID="PnlData" runat="server" SkinID="PnlWebPartDetail" Width="972px">
 <table border="0" cellpadding="0" cellspacing="0" style="width: 972px">
    <tr>
        <td style="width: 228px; height: 20px">
            <anthem:DropDownList ID="DrpProject" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="195px" OnSelectedIndexChanged="DrpProject_SelectedIndexChanged">
            </anthem:DropDownList>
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
        <anthem:Image ID="ImgProject" runat="server" Width="130px" Height="40px" />
         </td>
    </tr>
    <tr>       
        <td style="width: 228px">
        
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
