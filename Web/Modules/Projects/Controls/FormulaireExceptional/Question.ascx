<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Question" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<table border="0" cellpadding="0" cellspacing="0">
    <tr>
        <td valign="top" style="height:15px">
            <anthem:CheckBox ID="ChkSelected" runat="server" Height="15px" AutoUpdateAfterCallBack="true" />
        </td>
        <td>
          <div id="div_Question" runat="server">
            <anthem:PlaceHolder ID="PH_Question" runat="server">
            </anthem:PlaceHolder>
          </div>
       </td>
   </tr>
</table> 
