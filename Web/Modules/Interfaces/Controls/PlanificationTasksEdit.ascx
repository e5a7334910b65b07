<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Interfaces.Controls.Modules_Interfaces_Controls_PlanificationTasksEdit" %>
