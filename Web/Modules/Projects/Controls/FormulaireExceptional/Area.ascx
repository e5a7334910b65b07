<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Area" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>

<div id="div0" style="overflow: auto; width: 473px; border-top-style: none; border-right-style: none;
    border-left-style: none; height: 168px; border-bottom-style: none">
    <anthem:PlaceHolder ID="PH_Area" runat="server"></anthem:PlaceHolder>
</div>
