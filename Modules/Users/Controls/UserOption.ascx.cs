/*
 * Presents the signed-in user's options in three panels, for theme, language and password change,
 * with one visible at a time. The first load refreshes the opener window, fills both lists and
 * preselects the profile's theme and culture. It then builds the menu and shows the panel whose
 * index is stored in Session["UserOptionNumControl"]. Finally it localizes the ChangePassword
 * control and colors the lists. Menu clicks store a new index and switch panels in place. Changing
 * the theme or language saves it to the profile and the user's record and redirects back here, and
 * a language change also empties session-held lists.
 */
using System;
using System.Configuration;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Users.Controls
{
    public class Modules_Authentification_Controles_UserOption : System.Web.UI.UserControl
    {
        #region Controls
        protected skmMenu.Menu MnuOption;
        protected System.Web.UI.WebControls.Panel PnlMenu;
        protected System.Web.UI.WebControls.ListBox LstTheme;
        protected System.Web.UI.WebControls.Panel PnlTheme;
        protected System.Web.UI.WebControls.ListBox LstLangue;
        protected System.Web.UI.WebControls.Panel PnlLangue;
        protected System.Web.UI.WebControls.ChangePassword ChangePassword;
        protected System.Web.UI.WebControls.Panel PnlChangePassword;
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
        #region MenuItemClick

        protected void MnuOption_MenuItemClick(object sender,
            skmMenu.MenuItemClickEventArgs e)
        {
            // Commands "0" to "2" come from the sub-items built in FillMenu. The index is saved so
            // the same panel is shown again after the redirects the list handlers perform; unknown
            // commands change nothing.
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

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                // Reloads the window that opened this popup; the script goes straight into the
                // response ahead of the page markup.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                FillLst();
                // Preselects the profile's theme and culture; SetBackColorLst reads the theme
                // selection made here.
                LstTheme.SelectedValue = Profile.Theme;
                LstLangue.SelectedValue = Profile.Culture;

                FillMenu();

                // Requires the session entry to already hold an int, as stored by the menu click
                // handlers here and in the language control.
                ChekPanel((int)Session["UserOptionNumControl"]);

                MsgChangePassword();

                SetBackColorLst();
            }
        }

        protected void LstTheme_SelectedIndexChanged(Object sender, EventArgs e)
        {
            Objects.Users.User objUser = new Objects.Users.User();

            // Loads the signed-in user's record, so the new ThemeCode is written back with the
            // rest of the record as loaded.
            objUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            // The profile and the stored record get the same theme code.
            Profile.Theme = LstTheme.SelectedValue;

            objUser.ThemeCode = LstTheme.SelectedValue;

            BLL.UserManager.UsersUpdate("Update", objUser);

            SetBackColorLst();

            // The redirect ends the request and reloads the page. The first-load code then
            // reselects the new theme, recolors the lists and reshows the panel whose index is
            // saved in session.
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserOption.aspx");
        }

        protected void LstLangue_SelectedIndexChanged(Object sender, EventArgs e)
        {
            // Builds a User from the record loaded by user name; its language code is changed and
            // the update saves it back.
            Objects.Users.User objUser =
                new Objects.Users.User(
                    BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture));

            Profile.Culture = LstLangue.SelectedValue;

            objUser.LanguageCode = LstLangue.SelectedValue;

            BLL.UserManager.UsersUpdate("Update", objUser);

            // After recoloring, the session-held user, treatment, parameter and reference lists
            // are emptied and the treatment filter's Flag is cleared, so nothing held there from
            // before the language change is carried past the redirect. Each of those session
            // entries must already exist with the type it is cast to.
            SetBackColorLst();

            ((System.Collections.Generic.List<Objects.Users.User>)Session["UserList"]).Clear();
            ((System.Collections.Generic.List<Objects.Commun.Treatment>)Session["TreatmentList"]).Clear();
            ((System.Collections.Generic.List<Objects.Commun.Setting>)Session["ParameterList"]).Clear();
            ((System.Collections.Generic.List<Objects.Commun.Reference>)Session["ReferenceList"]).Clear();
            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).Flag = false;

            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserOption.aspx");
        }


        /// <summary>
        /// Replaces the ChangePassword control's labels, button texts, titles and validation
        /// messages with entries from the Users resources, so they follow the current UI culture.
        /// </summary>
        private void MsgChangePassword()
        {
            ChangePassword.ChangePasswordFailureText = Resources.Users.UserOption_ChangePasswordMsgFailureText;
            ChangePassword.SuccessText = Resources.Users.UserOption_ChangePasswordMsgSuccessText;
            ChangePassword.SuccessTitleText = Resources.Users.UserOption_ChangePasswordMsgSuccessTitleText;

            ChangePassword.ConfirmPasswordCompareErrorMessage = Resources.Users.UserOption_ChangePasswordMsgCompareError;
            ChangePassword.ConfirmPasswordRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgRequiredError;
            ChangePassword.NewPasswordRegularExpressionErrorMessage = Resources.Users.UserOption_ChangePasswordMsgConfirmRegularExpError;
            ChangePassword.NewPasswordRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgNewRegularExpError;
            ChangePassword.PasswordRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgPasswordRequiredError;
            ChangePassword.UserNameRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgUserNameRequiredError;

            ChangePassword.PasswordLabelText = Resources.Users.User_LblPassword;
            ChangePassword.NewPasswordLabelText = Resources.Users.UserOption_ChangePasswordLblNewPassword;
            ChangePassword.ConfirmNewPasswordLabelText = Resources.Users.UserOption_ChangePasswordLblConfirmNewPassword;

            ChangePassword.CancelButtonText = Resources.Users.User_LblCancel;
            ChangePassword.ChangePasswordButtonText = Resources.Users.User_LblChangePassword;
            ChangePassword.ChangePasswordTitleText = Resources.Users.UserOption_ChangePasswordTitle;
        }


        #endregion 

        #region Fonctions
        #region Procedures
        private void ChekPanel(int index)
        {
            // Shows the panel for the given index; values outside 0 to 2 leave the current
            // visibility unchanged.
            switch (index)
            {
                case 0:
                    InitializationPanel(true, false, false);
                    break;
                case 1:
                    InitializationPanel(false, true, false);
                    break;
                case 2:
                    InitializationPanel(false, false, true);
                    break;
            }
        }
        
        /// <summary>
        /// Sets all three panels in one call, and ChekPanel passes exactly one true in each case,
        /// so only one panel is shown.
        /// </summary>
        private void InitializationPanel(bool pnlTheme, bool pnlLangue, bool pnlChangePassword)
        {
            PnlTheme.Visible = pnlTheme;
            PnlLangue.Visible = pnlLangue;
            PnlChangePassword.Visible = pnlChangePassword;
        }

        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuOption);

            // One image-only root item holds the three sub-items whose command names
            // MnuOption_MenuItemClick switches on.
            MnuOption.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionTheme, "0"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionLanguage, "1"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.User_LblChangePassword, "2"));
        }

        private void FillLst()
        {
            // Both lists are filled for the profile's culture before they are sorted.
            Objects.Commun.Commun.FillLst("THEME", LstTheme, Profile.Culture);
            Objects.Commun.Commun.FillLst("PRJLANG", LstLangue, Profile.Culture);
            Objects.Commun.Commun.SortLst(LstTheme, true);
            Objects.Commun.Commun.SortLst(LstLangue, true);
        }

        private void SetBackColorLst()
        {
            // The guard matters because SelectedItem is null when nothing is selected, so reading
            // its Value would throw. Both lists take the color of the selected theme, and themes
            // other than BLUE, BROWN, PURPLE and RED leave them unchanged.
            if (LstTheme.SelectedValue != "")
            {
                switch (LstTheme.SelectedItem.Value)
                {
                    case "BLUE":
                        LstTheme.BackColor = System.Drawing.Color.FromName("#00adef");
                        LstLangue.BackColor = System.Drawing.Color.FromName("#00adef");
                        break;
                    case "BROWN":
                        LstTheme.BackColor = System.Drawing.Color.FromName("#e5a946");
                        LstLangue.BackColor = System.Drawing.Color.FromName("#e5a946");
                        break;
                    case "PURPLE":
                        LstTheme.BackColor = System.Drawing.Color.FromName("#e7a0cb");
                        LstLangue.BackColor = System.Drawing.Color.FromName("#e7a0cb");
                        break;
                    case "RED":
                        LstTheme.BackColor = System.Drawing.Color.FromName("#f69679");
                        LstLangue.BackColor = System.Drawing.Color.FromName("#f69679");
                        break;
                }
            }
        }

        #endregion
        #endregion
    }
}
