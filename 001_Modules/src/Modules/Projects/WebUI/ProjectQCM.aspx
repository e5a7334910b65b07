<%@ Page Language="C#" AutoEventWireup="true" CodeFile="ProjectQCM.aspx.cs" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_ProjectQCM" %>

<%@ Register Src="~/Modules/Projects/Controls/Questionnaires/questionnaire.ascx"
    TagName="questionnaire" TagPrefix="uc5" %>
<%@ Register Assembly="CustomControls" Namespace="CustomControls.Controls" TagPrefix="CustomControls" %>
<html xmlns="http://www.w3.org/1999/xhtml">
<head >
</head>
<body style="background-color: #dec0a0" >
    <WebPart:WebPartManager ID="WebPartManager1" runat="server">
        </WebPart:WebPartManager>
        <WebPart:WebPartZone ID="WebPartZone1" runat="server">
            <ZoneTemplate>
                <uc5:questionnaire ID="Questionnaire1" ParameterEditViewMode="false" runat="server">
                </uc5:questionnaire>
            </ZoneTemplate>
        </WebPart:WebPartZone>
</body>
</html>
