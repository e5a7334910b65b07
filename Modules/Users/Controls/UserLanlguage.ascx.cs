/*
 * Lets the user choose a language in a popup, storing the chosen culture in both the ASP.NET
 * profile and the user's record. The first load tells the opening window to reload, fills the
 * language list with the current culture selected, builds a drop-down options menu and colors the
 * list by the profile theme. Changing the language saves it and redirects back to this page, whose
 * next first load refreshes the opener again. The menu items store their index in session, which
 * UserOption reads on its first load. They then open the theme, language or password page in a
 * popup named 'Option'.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Users.Controls
{
    public class Modules_Users_Controls_UserLanlguage : System.Web.UI.UserControl
    {
        #region Controls
        protected skmMenu.Menu MnuOption;
        protected System.Web.UI.WebControls.Panel PnlMenu;
        protected System.Web.UI.WebControls.ListBox LstLangue;
        protected System.Web.UI.WebControls.Panel PnlLangue;
        #endregion

        #region Properties
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
        #endregion

        #region Événements
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                // Written into the response ahead of the page markup; assigning the opener's
                // location to itself reloads the window that opened this popup.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                FillLst();
                // Preselects the language that matches the profile's current culture.
                LstLangue.SelectedValue = Profile.Culture;
                FillMenu();
                SetBackColorLst();
            }
        }

        protected void LstLangue_SelectedIndexChanged(Object sender, EventArgs e)
        {
            Objects.Users.User objUser = new Objects.Users.User();

            // Loads the signed-in user's record by user name, so the update writes back that
            // record with only LanguageCode changed.
            objUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            // The profile and the record both get the selected value, which keeps the profile
            // culture and the stored LanguageCode equal.
            Profile.Culture = LstLangue.SelectedValue;

            objUser.LanguageCode = LstLangue.SelectedValue;

            BLL.UserManager.UsersUpdate("Update", objUser);

            // The redirect ends this request and loads the page again as a fresh request, so the
            // first-load branch of Page_Load runs with the new culture and refreshes the opener.
            // Example: SitePath "App" gives "/App/Modules/Users/WebUI/UserLanlguage.aspx".
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserLanlguage.aspx");
        }

        #region MenuItemClick

        protected void MnuOption_MenuItemClick(object sender,
            skmMenu.MenuItemClickEventArgs e)
        {
            // CommandName is the string given to each sub-item in FillMenu. The index is kept in
            // session so UserOption can show the matching panel, and any other command does
            // nothing.
            switch (e.CommandName)
            {
                case "0":
                    Session["UserOptionNumControl"] = 0;
                    ChekPanel(0);
                    break;
                case "1":
                    Session["UserOptionNumControl"] = 1;
                    ChekPanel(1);
                    break;
                case "2":
                    Session["UserOptionNumControl"] = 2;
                    ChekPanel(2);
                    break;
            }
        }

        #endregion
        #endregion 

        #region Fonctions
        #region Procedures
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuOption);

            // A single root item shows only the drop-down image. Its three sub-items carry the
            // command names "0", "1" and "2", which MnuOption_MenuItemClick maps to the theme,
            // language and password pages.
            MnuOption.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionTheme, "0"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionLanguage, "1"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.User_LblChangePassword, "2"));
        }

        private void FillLst()
        {
            Objects.Commun.Commun.FillLst("PRJLANG", LstLangue, Profile.Culture);
            Objects.Commun.Commun.SortLst(LstLangue, true);
        }

        private void SetBackColorLst()
        {
            // The color follows the profile theme, not a list selection; themes other than BLUE,
            // GREEN and CREME leave the list's default background.
            switch (Profile.Theme)
            {
                case "BLUE":
                    LstLangue.BackColor = System.Drawing.Color.FromName("#00adef");
                    break;
                case "GREEN":
                    LstLangue.BackColor = System.Drawing.Color.FromName("#b8d7b1");
                    break;
                case "CREME":
                    LstLangue.BackColor = System.Drawing.Color.FromName("#D6A34D");
                    break;
            }
        }

        private void ChekPanel(int index)
        {
            // Each case writes a script that opens its page in a fixed-size window named 'Option',
            // so a later click reuses that popup instead of opening another. An index outside 0 to
            // 2 writes nothing.
            switch (index)
            {
                case 0:
                    Response.Write("<body><script>gobjWin=window.open(\"/" + 
                        Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserTheme.aspx\",'Option','left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case 1:
                    Response.Write("<body><script>gobjWin=window.open(\"/" + 
                        Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserLanlguage.aspx\",'Option','left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case 2:
                    Response.Write("<body><script>gobjWin=window.open(\"/" + 
                        Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserChangePassword.aspx\",'Option','left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
            }
        }
        #endregion
        #endregion
    }
}
