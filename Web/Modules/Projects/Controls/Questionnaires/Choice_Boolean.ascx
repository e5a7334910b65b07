<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Choice_Boolean" %>
<%@ Register Assembly="Privetec.Web.Controls.Choices" Namespace="Privetec.Web.Controls.Choices" TagPrefix="pwc" %>
<pwc:ExtendBoolean ID="ExtendBoolean1" runat="server" />
