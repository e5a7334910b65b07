/*
 * Fills the footer's labels on every load. The version label is always set. When session
 * "Numtraitement" holds a treatment code, the footer also shows the signed-in user's name and
 * authorization label, plus the module and view labels for that code. The view label comes from
 * the reference table named by session "EditionTreat", which is then reset to "MNUTREAT". Finally
 * the treatment code is saved on the user's connection record.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using BLL;
using Resources;
using Objects.Commun;
using Objects.Users;
using System.Data.SqlClient;

namespace Masters.Interfaces.Controls 
{
    using Commun = Objects.Commun.Commun;
    public class Masters_Interfaces_Controls_Footer : System.Web.UI.UserControl
    {
        #region Controls
        protected Anthem.Label LblInstallationVersion;
        protected Anthem.Label LblTraitement;
        protected Anthem.Label LblDetailUser;
        #endregion

        #region Properties
        /// <summary>
        /// Typed profile whose Culture is passed to every lookup below.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
        #endregion

        #region InitializeFooter

        protected void Page_Load(object sender, EventArgs e)
        
        {
            // Runs on postbacks too, so the labels track the current session treatment on each
            // request.
            InitializeFooter();
        }

        #endregion

        #region Methodes

        private void InitializeFooter()
        {
            // Blanked first so both stay empty when no treatment code is in session.
            LblDetailUser.Text = "";
            LblTraitement.Text = "";
            LblInstallationVersion.Text = Commun.GetCurrentAppContext();
            if (!string.IsNullOrEmpty(Session["Numtraitement"].ToString()))
            {
                User utilisateur = new User();
                utilisateur = UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);
                string Nom = utilisateur.InterveningName;

                string treatmentName = "";
                // Substring(0, 2) needs a code of at least two characters; those two characters
                // are the key searched in the MNUMODULE references.
                treatmentName = CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                string viewName = "";
                // EditionTreat names the table searched here, so it must be read before it is
                // reset further down.
                viewName = CommunManager.ReferencesGetLabel("KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);

                string typeAutorisation = CommunManager.ReferencesGetLabel("KeyCode", "VISU", "AUTHORIZATION", Profile.Culture);
                
                List<TreatmentAuthorization> Ltreatment = new List<TreatmentAuthorization>();
                Ltreatment = UserManager.TreatmentAuthorizationList("UserTreat", utilisateur.UserName, Session["Numtraitement"].ToString(), Profile.Culture);
                // Each entry overwrites the label, so with several authorizations the last one is
                // shown; with none, the VISU label stays.
                foreach (TreatmentAuthorization typeaut in Ltreatment)
                {
                    typeAutorisation = typeaut.AuthorizationLabel;
                }

                LblDetailUser.Text = Nom + " : " + typeAutorisation + " ";
                LblTraitement.Text = treatmentName + " : " + viewName;
               
                
                // The next footer load uses MNUTREAT as the view table unless the session value is
                // changed again first.
                Session["EditionTreat"] = "MNUTREAT";

                #region Sauvegarde du Traitement Courant dans la 
                if (this.Page.User.Identity.IsAuthenticated)
                {
                    //verification si principale est connecté                       
                    if (utilisateur.IsConnected )
                    {                        
                        utilisateur.LastTreatmentCode = Session["Numtraitement"].ToString();
                        UserManager.UsersConnectionUpdate(utilisateur);
                        
                    }
                    else
                    {
                        
                        // Not yet connected: stamps the login time and the REMOTE_ADDR client IP
                        // and marks the user connected, all saved in the same update as the
                        // treatment code.
                        utilisateur.LastLoginDate = DateTime.Now;
                        utilisateur.LastIP = Request.ServerVariables["REMOTE_ADDR"];
                        utilisateur.IsConnected = true;
                        utilisateur.LastTreatmentCode = Session["Numtraitement"].ToString();
                        UserManager.UsersConnectionUpdate(utilisateur);
                        
                    }
                }
               #endregion
            }
        }
        #endregion

    }

}
