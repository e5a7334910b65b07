<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_GeographicalSectorDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlGeographicalDetail" runat="server">
    <anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu">
        <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" />
        <skm:Menu ID="MnuDetail" runat="server" OnMenuItemClick="MnuDetail_MenuItemClick" />
    </anthem:Panel>
    <anthem:Panel ID="PnlDetail" runat="server">
        <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
        <anthem:Panel ID="PnlView" runat="server">
            <anthem:DataList ID="lstData" runat="server" AutoUpdateAfterCallBack="true">
                <ItemTemplate>
                    <asp:Label ID="LblSectorCode" runat="server" /><%# DataBinder.Eval(Container.DataItem, "SectorCode") %><br />
                    <asp:Label ID="LblLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "Label") %><br />
                    <asp:Label ID="LblIMS" runat="server" /><%# DataBinder.Eval(Container.DataItem, "IMS") %><br />
                    <asp:Label ID="LblETMS" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ETMS") %><br />
                    <asp:Label ID="LblCreatedBy" runat="server" /><%# DataBinder.Eval(Container.DataItem, "CreatedBy") %>
                    <asp:Label ID="LblCreatedDate" runat="server" /><%# DataBinder.Eval(Container.DataItem, "CreatedDate") %><br />
                    <asp:Label ID="LblModifiedBy" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ModifiedBy") %>
                    <asp:Label ID="LblModifiedDate" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ModifiedDate") %>
                </ItemTemplate>
            </anthem:DataList>
        </anthem:Panel>
    </anthem:Panel>
    <anthem:Panel ID="PnlDep" runat="server">
        <anthem:Label ID="LblDep" runat="server" SkinID="LblStandard" />
    </anthem:Panel>
</anthem:Panel>
