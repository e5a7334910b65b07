/********************
* Date              : 26/04/2010
* Objet             : Page des traitements réalisés sur les paramètres.
* Version           : 1.1.0
* Description       : La gestion de la page des listes et détails des paramètres
*********************/

using System;

using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using Resources;

using Objects.Commun;



namespace Modules.Commun.WebUI
{
    /// <summary>
    /// Classe permettant de gérer les fonctionnalités de la page "Paramètres"
    /// </summary>
    /// <remarks></remarks>
    public partial class Modules_Commun_WebUI_Parameter : System.Web.UI.Page
    {
        #region Page Events

        /// <summary>
        /// Chargement de la page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        /// <remarks></remarks>
        protected void Page_Load(object sender, EventArgs e)
        {
            //Numero de traitement pour les contrainte de droit d'accès
            Session["Numtraitement"] = Objects.Commun.Commun.PARAMTRAIT;
        }

        /// <summary>
        /// Empty override: a control rendered outside the server form, as when exporting a grid, no
        /// longer raises the "must be placed inside a form tag" exception.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {

        }
        #endregion
    }
}
