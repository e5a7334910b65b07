<%@ Page Language="C#" MasterPageFile="~/Masters/Commun/Authentification.master" Title="Login" %>
<script runat="server">
    // Sign-in page (plainest working form): the standard Login control over the site's membership
    // provider; Default.aspx sends ?Mode=1 back here for an inactive account.
    protected void Page_Load(object sender, EventArgs e)
    {
        Login1.UserNameLabelText = global::Resources.Users.Login_LblUserName;
        Login1.RememberMeText = global::Resources.Users.Login_LblRememberMe;
        Login1.FailureText = global::Resources.Users.Login_FailureText;
        if (Request.QueryString["Mode"] == "1")
        {
            FormsAuthentication.SignOut();
            LblMessage.Text = global::Resources.Users.Login_InactifFailureText;
        }
    }
</script>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:Login ID="Login1" runat="server" DestinationPageUrl="~/Default.aspx" />
    <asp:Label ID="LblMessage" runat="server" ForeColor="Red" />
</asp:Content>
