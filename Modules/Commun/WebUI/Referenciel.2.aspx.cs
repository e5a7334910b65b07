namespace Modules.Commun.WebUI
{
    using System;
    using System.Web;
    using System.Web.SessionState;
    using Microsoft.VisualBasic;
    using System.Data.SqlClient;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    using Utils;
    using Utils.Controls;
    using DataThemis;
    using ObjectThemis;

    /// <summary>
    ///		Fenêtre technique Themis
    /// </summary>
    /// <remarks>
    ///		Fichier de localisation des textes statiques : 
    ///			..\bin\Resources\Templates.fr.resx 
    ///			..\bin\Resources\Templates.en.resx
    /// </remarks>
    public partial class Modules_Commun_WebUI_Referenciel : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        #region Navigation
        /// <summary>
        /// Permet de rediriger a la page autentification sur Themis si on 
        /// n'est pas connecté ou session expirée
        /// </summary>
        /// <param name="e">arguments d'evénéments</param>
        protected override void OnPreInit(EventArgs e)
        {
            // controle de l'authentification et de la navigation Themis
            try
            {
                // Session values are cast directly, so a missing or expired session throws here
                // and is caught below, which sends the user to the authentication page.
                Utils.Themis_Static.themis_static_userLogin = (string)Session["Themis_Static_UserLogin"];
                // The unboxing cast requires an int in session; any other type also ends in the
                // redirect.
                Utils.Themis_Static.themis_static_modeDev = ((int)Session["Themis_Static_ModeDev"] == 1);

                // Building the sender with the login read above; a null login is passed on as is.
                UCEnvoi u = new UCEnvoi(Utils.Themis_Static.themis_static_userLogin);

                // gagne du temps
                if (!Page.IsPostBack)
                    u.ReadEvents();
            }
            catch
            {
                // Passing true ends the request once the redirect is sent, so the rest of the
                // page lifecycle does not run for an unauthenticated user.
                Response.Redirect("../../Commun/WebUI/Authentification.aspx", true);
            }
            // Called after the check has passed, so the base pre-init runs for authenticated requests.
            base.OnPreInit(e);
        }
        #endregion
        #region Evénements

        /// <summary>
        ///     Méthode générant l'événement Page_Load.
        /// </summary>
        /// <param name="sender">
        /// </param>
        /// <param name="e">
        /// </param>
        /// <remarks>
        /// </remarks>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Master controls are configured only on the first load; on postback their state comes
            // back from view state.
            if (!this.IsPostBack)
            {
                (this.Master.FindControl("Header1$ldbConExternMenu") as LinkButton).OnClientClick = "document.forms[0].secure='okLogOut';history.forward();";
                (this.Master.FindControl("Header1$lblSubMenu") as Label).Text = this.Header.Title = Resources.Parameters.TitleHeader_LblReferenciel;
            }
        }
        #endregion
    }
}
