<%@ Control Language="C#" AutoEventWireup="true" CodeFile="PlanificationTasksEdit.ascx.cs" Inherits="Modules.Interfaces.Controls.Modules_Interfaces_Controls_PlanificationTasksEdit" %>
