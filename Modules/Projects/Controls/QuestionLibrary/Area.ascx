<%@ Control Language="C#" AutoEventWireup="true" CodeFile="Area.ascx.cs" Inherits="Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Area" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Reference Control="~/Modules/Projects/Controls/QuestionLibrary/Question.ascx" %>
<div id="div0" style="overflow: auto; width: 440px; border-top-style: none; border-right-style: none;
    border-left-style: none; height: 168px; border-bottom-style: none">
    <anthem:PlaceHolder ID="PH_Area" runat="server"></anthem:PlaceHolder>
</div>
