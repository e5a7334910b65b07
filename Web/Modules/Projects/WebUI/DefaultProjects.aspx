<%@ Page Language="C#" MasterPageFile="~/Masters/Projects/Default.master" AutoEventWireup="true"
    Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_DefaultProjects" Title="Untitled Page" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
</asp:Content>
