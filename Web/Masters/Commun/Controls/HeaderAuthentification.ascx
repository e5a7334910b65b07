<%@ Control Language="C#" AutoEventWireup="true" Inherits="Masters.Commun.Controls.Masters_Commun_Controls_HeaderAuthentification" %>
<asp:Image ID="ImgHeader1" runat="server" SkinID="ImgHeader1" /><asp:Image ID="ImgHeader2" runat="server" SkinID="ImgHeader2" />
