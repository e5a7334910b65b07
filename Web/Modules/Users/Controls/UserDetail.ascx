<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Users.Controls.Modules_Users_Controls_UserDetail" %>
<%-- The user detail builds its own control tree (Modules_Users_Controls_UserDetail.FrameworkInitialize). --%>
