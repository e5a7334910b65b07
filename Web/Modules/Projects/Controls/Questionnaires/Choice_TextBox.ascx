<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Choice_TextBox" %>
<%@ Register Assembly="Privetec.Web.Controls.Choices" Namespace="Privetec.Web.Controls.Choices" TagPrefix="pwc" %>
<pwc:ExtendTextBox ID="ExtendTextBox1" runat="server" />
