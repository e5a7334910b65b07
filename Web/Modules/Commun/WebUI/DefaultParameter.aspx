<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/Default.master" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_DefaultParameter" Title="Untitled Page" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" ID="Content2"  runat="server">
</asp:Content>
