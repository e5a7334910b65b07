<%@ Page Language="C#" MasterPageFile="~/Masters/Administration/SingleColumn.master" AutoEventWireup="true" Inherits="Modules.Commun.WebUI.Modules_Commun_WebUI_DefaultAdmin" Title="Untitled Page" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemextensions" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" Runat="Server">
    <anthemextensions:ProgressBar ID="ProgressBar1" runat="server" />
</asp:Content>
