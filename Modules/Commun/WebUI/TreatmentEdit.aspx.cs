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


    /// <summary>
    ///		Fenêtre technique Themis
    /// </summary>
    /// <remarks>
    ///		Fichier de localisation des textes statiques : 
    ///			..\bin\Resources\Templates.fr.resx 
    ///			..\bin\Resources\Templates.en.resx
    /// </remarks>
    public partial class Modules_Parameters_WebUI_TreatmentEdit : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        #region Evénement

        #region Initialisation

        /// <summary>
        ///     Méthode générant l'événement Page_Load.
        /// </summary>
        /// <param name="sender">
        /// </param>
        /// <param name="e">
        /// </param>
        /// <remarks>
        /// </remarks>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Set on every request, postbacks included, so the title always follows the current
            // resource culture. The page has no other code; the editing itself lives in the
            // TreatmentEdit user control hosted in the web part zone.
            this.Page.Title = Resources.Messages.PageTitle_LblEditTreatment;
        }
        #endregion
        #endregion
    }
}
