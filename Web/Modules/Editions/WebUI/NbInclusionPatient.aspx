<%@ Page Language="C#" AutoEventWireup="true" Inherits="Modules.Editions.WebUI.Modules_Editions_WebUI_NbInclusionPatient" %>
