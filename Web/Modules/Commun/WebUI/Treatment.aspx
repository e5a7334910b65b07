<%@ Page Language="C#" MasterPageFile="~/Masters/Administration/ThirdColumn.master" AutoEventWireup="true"
    EnableEventValidation="false" Title="Untitled Page" Inherits="Modules.Commun.WebUI.Modules_Parameters_WebUI_Treatment" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemextensions" %>

<%@ Register Src="../Controls/TreatmentDetail.ascx" TagName="TreatmentDetail" TagPrefix="uc2" %>

<%@ Register Src="../Controls/TreatmentList.ascx" TagName="TreatmentList" TagPrefix="uc3" %>

<%@ Register Src="../Controls/TreatmentKeyWordList.ascx" TagName="TreatmentKeyWordList"
    TagPrefix="uc1" %>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="server">
  <asp:WebPartManager ID="WebPartManager1" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="ConnexionStatic1" runat="server" ConsumerID="TreatmentList1"
                ProviderID="TreatmentKeyWordList1">
            </asp:WebPartConnection>
            <asp:WebPartConnection ID="ConnexionStatic2" runat="server" ConsumerID="TreatmentDetail1"
                ProviderID="TreatmentList1">
            </asp:WebPartConnection>
        </StaticConnections>
    </asp:WebPartManager>

    <asp:WebPartZone ID="WebPartZone1" runat="server">
        <ZoneTemplate>
            <uc1:TreatmentKeyWordList ID="TreatmentKeyWordList1" runat="server" />
           
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content3" ContentPlaceHolderID="Cph2" runat="server">
    <asp:WebPartZone ID="WebPartZone2" runat="server">
        <ZoneTemplate>
            <uc3:TreatmentList ID="TreatmentList1" runat="server" />
           
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="Cph3" runat="server">
    <asp:WebPartZone ID="WebPartZone3" runat="server">
        <ZoneTemplate>
            <uc2:TreatmentDetail ID="TreatmentDetail1" runat="server" />
                
        </ZoneTemplate>
    </asp:WebPartZone>
    <anthemextensions:ProgressBar ID="ProgressBar1" runat="server" BackGroundColor="green"
        AutoUpdateAfterCallBack="False" Width="110px" Visible="False" />
</asp:Content>
