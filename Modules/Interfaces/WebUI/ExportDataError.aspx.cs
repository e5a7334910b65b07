#region

using System;
using Objects.Commun;

#endregion

namespace Modules.Interfaces.WebUI
{
    /// <summary>
    /// Page : Etats des données en erreur avec des filtres
    /// </summary>
    public partial class Modules_Interfaces_WebUI_ExportDataError : System.Web.UI.Page
    {
        #region Controls

        /// <summary>
        /// This page writes nothing to Session["Numtraitement"], so the value set by the page
        /// visited before it stays in place.
        /// </summary>
        protected CrystalDecisions.Web.CrystalReportViewer CrystalReportViewer1;
        protected System.Web.UI.HtmlControls.HtmlForm form1;

        #endregion

        #region Events

        /// <summary>
        /// Chargement de la page
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

        }
        #endregion
    }
}
