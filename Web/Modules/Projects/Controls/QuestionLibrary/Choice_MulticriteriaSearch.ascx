<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Choice_MulticriteriaSearch" %>
<%@ Register Assembly="Privetec.Web.Controls.Choices" Namespace="Privetec.Web.Controls.Choices" TagPrefix="pwc" %>
<pwc:ExtendMulticriteriaSearch ID="ExtendMulticriteriaSearch1" runat="server" />
