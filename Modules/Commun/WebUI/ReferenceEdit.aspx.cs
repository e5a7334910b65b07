namespace Modules.Commun.WebUI
{
    #region Bibliothèques utilisées
    using System;
    using System.Web;
    using System.Web.SessionState;
    using Microsoft.VisualBasic;
    using System.Data.SqlClient;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    #endregion

    /// <summary>
    ///     Fenêtre technique Themis.
    /// </summary>
    /// <remarks>
    ///     Fichier de localisation des textes statiques : 
    ///         ..\bin\Resources\Templates.fr.resx 
    ///         ..\bin\Resources\Templates.en.resx
    /// </remarks>
    public partial class Modules_Commun_WebUI_ReferenceEdit : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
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
            // Set on every request, postbacks included, so the title always comes from the
            // localized resource for the current culture rather than the markup default.
            this.Page.Title = Resources.Messages.PageTitle_LblEditReference;
        }
        #endregion
        #endregion
    }
}
