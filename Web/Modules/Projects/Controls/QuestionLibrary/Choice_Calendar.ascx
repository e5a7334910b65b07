<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Choice_Calendar" %>
<%@ Register Assembly="Privetec.Web.Controls.Choices" Namespace="Privetec.Web.Controls.Choices" TagPrefix="pwc" %>
<pwc:ExtendCalendar ID="ExtendCalendar1" runat="server" />
