<%@ Page Language="C#" MasterPageFile="~/Masters/Administration/RightDoubleColumn.master"
    AutoEventWireup="true" EnableEventValidation="false" Title="Untitled Page" %>

<%@ Register Src="../Controls/UserDetail.ascx" TagName="UserDetail" TagPrefix="uc1" %>
<%@ Register Src="../Controls/UserList.ascx" TagName="UserList" TagPrefix="uc2" %>
<script runat="server">
    // Users page (exists in no form; written in its plainest working form): the user list
    // provides the selected user name to the user detail, as Authorization.aspx does for profiles.
    protected void Page_Load(object sender, EventArgs e)
    {
        Session["Numtraitement"] = Objects.Commun.Commun.USERTRAIT;
    }

    public override void VerifyRenderingInServerForm(Control control)
    {
    }
</script>
<asp:Content ID="Content1" ContentPlaceHolderID="Cph1" runat="Server">
    <asp:WebPartManager ID="WpmUser" runat="server">
        <StaticConnections>
            <asp:WebPartConnection ID="Wpc1" runat="server" ConsumerID="UserDetail1"
                ProviderID="UserList1" />
        </StaticConnections>
    </asp:WebPartManager>
    <asp:WebPartZone ID="Wpz1" runat="server" ApplyStyleSheetSkin="True">
        <ZoneTemplate>
            <uc1:UserDetail ID="UserDetail1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="Cph2" runat="Server">
    <asp:WebPartZone ID="Wpz2" runat="server" ApplyStyleSheetSkin="True">
        <ZoneTemplate>
            <uc2:UserList ID="UserList1" runat="server" />
        </ZoneTemplate>
    </asp:WebPartZone>
</asp:Content>
