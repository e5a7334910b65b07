<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Commun.Controls.Modules_Parameters_Controls_InterveningFind" %>
