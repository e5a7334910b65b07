<%@ Page Language="C#" MasterPageFile="~/Masters/Interfaces/Default.master" AutoEventWireup="true" Inherits="Modules.Interfaces.WebUI.Modules_Interfaces_WebUI_DefaultInterfaces" Title="Untitled Page" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
   
</asp:Content>
