<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ProductDetail" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<anthem:Panel ID="PnlGlobalDetail" runat="server">
    <anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu">
        <anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" />
        <skm:Menu ID="MnuDetail" runat="server" OnMenuItemClick="MnuDetail_MenuItemClick" />
    </anthem:Panel>
    <anthem:Panel ID="PnlDetail" runat="server">
        <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" />
        <anthem:Panel ID="PnlView" runat="server">
            <anthem:DataList ID="lstData" runat="server" AutoUpdateAfterCallBack="true">
                <ItemTemplate>
                    <asp:Label ID="LblProductCode" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ProductCode") %><br />
                    <asp:Label ID="LblProductLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ProductLabel") %><br />
                    <asp:Label ID="LblChimicalLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "ChimicalLabel") %><br />
                    <asp:Label ID="LblLaboratoryLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "LaboratoryLabel") %><br />
                    <asp:Label ID="LblTherapeuticClass1Label" runat="server" /><%# DataBinder.Eval(Container.DataItem, "TherapeuticClass1Label") %><br />
                    <asp:Label ID="LblTherapeuticClass2Label" runat="server" /><%# DataBinder.Eval(Container.DataItem, "TherapeuticClass2Label") %><br />
                    <asp:Label ID="LblCompetitorFlagLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "CompetitorFlagLabel") %><br />
                    <asp:Label ID="LblIsNotChoiceFlagLabel" runat="server" /><%# DataBinder.Eval(Container.DataItem, "IsNotChoiceFlagLabel") %>
                </ItemTemplate>
            </anthem:DataList>
            <anthemext:GridView ID="GVCompositions" runat="server" AutoGenerateColumns="False">
                <Columns>
                    <asp:BoundField DataField="ChimicalLabel" HeaderText="ChimicalLabel" />
                </Columns>
            </anthemext:GridView>
        </anthem:Panel>
    </anthem:Panel>
    <anthem:Panel ID="PnlDep" runat="server">
        <anthem:Label ID="LblDep" runat="server" SkinID="LblStandard" />
    </anthem:Panel>
</anthem:Panel>
