<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProductCompositionDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlGlobalDetail" runat="server">
    <anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu">
        <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" />
        <skm:Menu ID="MnuDetail" runat="server" OnMenuItemClick="MnuDetail_MenuItemClick" />
    </anthem:Panel>
    <anthem:Panel ID="PnlDetail" runat="server">
        <anthem:DataList ID="lstData" runat="server" AutoUpdateAfterCallBack="true">
            <ItemTemplate>
                <asp:Label ID="LblProductLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ProductLabel") %><br />
                <asp:Label ID="LblChimicalCode" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ChimicalCode") %><br />
                <asp:Label ID="LblChimicalLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ChimicalLabel") %><br />
                <asp:Label ID="LblCreatedBy" runat="server" /><%# DataBinder.Eval(Container.DataItem, "CreatedBy") %>
                <asp:Label ID="LblCreatedDate" runat="server" /><%# DataBinder.Eval(Container.DataItem, "CreatedDate") %><br />
                <asp:Label ID="LblModifiedBy" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ModifiedBy") %>
                <asp:Label ID="LblModifiedDate" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ModifiedDate") %>
            </ItemTemplate>
        </anthem:DataList>
    </anthem:Panel>
</anthem:Panel>
