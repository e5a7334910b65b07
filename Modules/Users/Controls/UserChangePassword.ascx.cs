/*
 * Shows an options drop-down menu next to an ASP.NET ChangePassword control. On the first request
 * it builds the menu and loads every text of the ChangePassword control from the Users resources.
 * Choosing a menu item stores its index in Session["UserOptionNumControl"] and writes a script
 * that opens the matching options page in a popup window. The command names "0", "1" and "2" given
 * in FillMenu are the values that MnuOption_MenuItemClick switches on and passes to ChekPanel, so
 * the three methods must stay in step.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;
using Resources;

namespace Modules.Users.Controls
{
    public partial class Modules_Users_Controls_UserChangePassword : System.Web.UI.UserControl
    {
        /// <summary>
        /// Control fields bound to the markup controls with the same IDs; MnuOption raises
        /// MnuOption_MenuItemClick.
        /// </summary>
        protected System.Web.UI.WebControls.Panel PnlMenu;
        protected skmMenu.Menu MnuOption;
        protected System.Web.UI.WebControls.Panel PnlChangePassword;
        protected System.Web.UI.WebControls.ChangePassword ChangePassword;

        /// <summary>
        /// FillMenu appends items each time it runs, so it and the message setup are limited to the
        /// first request.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                FillMenu();
                MsgChangePassword();
            }
        }

        /// <summary>
        /// Writes a raw script into the response that opens a fixed-size popup with no toolbar,
        /// status bar or scroll bars. All three cases use the window name 'Option', so the browser
        /// reuses one popup window for them. The URL is rooted at Session["SitePath"]: with
        /// SitePath "app", case 0 opens "/app/Modules/Users/WebUI/UserTheme.aspx". Any index other
        /// than 0 to 2 writes nothing.
        /// </summary>
        private void ChekPanel(int index)
        {
            switch (index)
            { 
                case 0:
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserTheme.aspx\",'Option','left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case 1:
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserLanlguage.aspx\",'Option','left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case 2:
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserChangePassword.aspx\",'Option','left=300,top=250,width=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
            }
        }

        /// <summary>
        /// Builds a single root item showing the down-arrow image, with three sub-items under it.
        /// The sub-items are reached through Items[0], so the root must be the first item added.
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuOption);
            // Empty text and command name: the root only opens the sub-menu and is not dispatched.
            MnuOption.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionTheme, "0"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionLanguage, "1"));
            MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.User_LblChangePassword, "2"));
        }

        /// <summary>
        /// Each case saves the index in session before writing the popup script; a command name
        /// other than "0", "1" or "2" does nothing.
        /// </summary>
        protected void MnuOption_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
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
        
        /// <summary>
        /// Points every label, button, title and validation message of the ChangePassword control
        /// at the Users resources, so its texts follow the resource culture.
        /// </summary>
        private void MsgChangePassword()
        {
            ChangePassword.ChangePasswordFailureText = Resources.Users.UserOption_ChangePasswordMsgFailureText;
            //Message que l'on affiche lorsque la soumission de l'utilisateur a abouti.
            ChangePassword.SuccessText = Resources.Users.UserOption_ChangePasswordMsgSuccessText;
            ChangePassword.SuccessTitleText = Resources.Users.UserOption_ChangePasswordMsgSuccessTitleText;
            // Message d'erreur pour la comparaison.
            ChangePassword.ConfirmPasswordCompareErrorMessage = Resources.Users.UserOption_ChangePasswordMsgCompareError;
            ChangePassword.ConfirmPasswordRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgRequiredError;
            ChangePassword.NewPasswordRegularExpressionErrorMessage = Resources.Users.UserOption_ChangePasswordMsgConfirmRegularExpError;
            // Message d'erreur pour le nouveau mot de passe.
            ChangePassword.NewPasswordRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgNewRegularExpError;
            // Message d'erreur pour le mot de passe courant.
            ChangePassword.PasswordRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgPasswordRequiredError;
            // Message pour le champ login.
            ChangePassword.UserNameRequiredErrorMessage = Resources.Users.UserOption_ChangePasswordMsgUserNameRequiredError;
            // Message affiche pour indique que l'utilisateur doit entre le mot de passe courant.
            ChangePassword.PasswordLabelText = Resources.Users.User_LblPassword;
            // Message affiche pour indique que l'utilisateur doit entre le nouveau mot de passe.
            ChangePassword.NewPasswordLabelText = Resources.Users.UserOption_ChangePasswordLblNewPassword;
            // Message affiche pour indique que l'utilisateur doit confirmer le nouveau mot de passe.
            ChangePassword.ConfirmNewPasswordLabelText = Resources.Users.UserOption_ChangePasswordLblConfirmNewPassword;

            // The change button reuses the same resource text as menu item "2".
            ChangePassword.CancelButtonText = Resources.Users.User_LblCancel;
            ChangePassword.ChangePasswordButtonText = Resources.Users.User_LblChangePassword;
            ChangePassword.ChangePasswordTitleText = Resources.Users.UserOption_ChangePasswordTitle; 
           
        }
    }
}
