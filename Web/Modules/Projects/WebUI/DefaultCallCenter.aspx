<%@ Page Language="C#" MasterPageFile="~/Masters/CallCenter/Default.master" AutoEventWireup="true" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_DefaultCallCenter" Title="Untitled Page" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
</asp:Content>
