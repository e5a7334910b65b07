using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.Sql;
using System.Data.SqlClient;
using System.Collections.Generic;
using Objects.Commun;
using Objects.Users;

namespace Masters.Parameters.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Masters_Parameters_Controls_Footer : System.Web.UI.UserControl
    {
        // appel de la classe de gestion de Profile
        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        // Point d’entrée pour les Événements globaux d’une application
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        protected void Page_Load(object sender, System.EventArgs e)
        {
            this.InitializeFooter();

          
        }

        private void InitializeFooter()
        {
            LblDetailUser.Text = "";
            LblTraitement.Text = "";

            // The labels are cleared first, so when there is no current module only the version is
            // shown.
            LblInstallationVersion.Text = Commun.GetCurrentAppContext();

            // Session["Numtraitement"] may be missing. A missing key or an empty value skips the
            // whole block.
            if (!string.IsNullOrEmpty(Convert.ToString(Session["Numtraitement"])))
            {

                User objUser = new User();
                objUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

                //Code Label module
                string ModuleCode = objUser.InterveningName;

                //Code module courant 
                string NumtraitementMod = "";
                // The first two characters of the module code pick the module label, so the code
                // must be at least two characters long or Substring throws.
                NumtraitementMod = BLL.CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);

                //Code module courant
                string ModuleName = "";
                // Session["EditionTreat"] names the reference table used for the label, so it must
                // be set before this runs; it is reset below.
                ModuleName = BLL.CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);

                string LibAutorisation = BLL.CommunManager.ReferencesGetLabel("KeyCode", "VISU", "AUTHORIZATION", Profile.Culture);

                //Autorisation traitement
                List<TreatmentAuthorization> UserTreatAuthorization = new List<TreatmentAuthorization>();
                UserTreatAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", objUser.UserName, Session["Numtraitement"].ToString(), Profile.Culture);
                // When several authorizations are returned, the last one wins. When none are
                // returned, the default VISU label stays.
                foreach (TreatmentAuthorization element in UserTreatAuthorization)
                {
                    LibAutorisation = element.AuthorizationLabel;
                }

                LblDetailUser.Text = ModuleCode + " : " + LibAutorisation + " ";
                LblTraitement.Text = NumtraitementMod + " : " + ModuleName;

                // This reset runs only after the lookup above has used the previous value.
                Session["EditionTreat"] = "MNUTREAT"; //dans le cas d'une nouvelle executino de la page d'accueil il ne faut pas que ce soit un sous traitement

                //gestion durée de connexion
                if (Page.User.Identity.IsAuthenticated)
                {

                    // A user who is already connected only gets the latest module recorded.
                    // Otherwise the login time and IP are also stamped and the user is marked
                    // connected.
                    if (objUser.IsConnected)
                    {

                        //mise à jour derniere action
                        objUser.LastTreatmentCode = Session["Numtraitement"].ToString();
                        BLL.UserManager.UsersConnectionUpdate(objUser);
                    }
                    else
                    {
                        //mise à jour de la connection et derniere action
                        objUser.LastLoginDate = System.DateTime.Now;
                        objUser.LastIP = Request.ServerVariables["REMOTE_ADDR"];
                        objUser.IsConnected = true;
                        objUser.LastTreatmentCode = Session["Numtraitement"].ToString();
                        BLL.UserManager.UsersConnectionUpdate(objUser);
                    }
                }
            }
        }
    }
}
