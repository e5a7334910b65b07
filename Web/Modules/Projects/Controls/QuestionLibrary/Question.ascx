<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.QuestionLibrary.Modules_Projects_Controls_QuestionLibrary_Question" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<table border="0" cellpadding="0" cellspacing="0">
    <tr>
        <td valign="top" style="width: 15px"><anthem:CheckBox ID="ChkSelected" runat="server" Height="15px" /></td>
        <td valign="top"><div id="div_Question"><anthem:PlaceHolder ID="PH_Question" runat="server"></anthem:PlaceHolder></div></td>
    </tr>
</table>
