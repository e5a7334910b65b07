<%@ Page Language="C#" MasterPageFile="~/Masters/Commun/EmptyMaster.master" AutoEventWireup="true" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_Export" %>
<%@ Register Assembly="CrystalDecisions.Web" Namespace="CrystalDecisions.Web" TagPrefix="CR" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <asp:Panel ID="Panel1" runat="server" Height="700px" Width="1020px" ScrollBars="None" HorizontalAlign="Center">
        <CR:CrystalReportViewer ID="CrystalReportViewer1" runat="server" BestFitPage="False" EnableTheming="True" HasCrystalLogo="False" Width="1020px" Height="700px" DisplayGroupTree="False" SeparatePages="True" />
    </asp:Panel>
</asp:Content>
