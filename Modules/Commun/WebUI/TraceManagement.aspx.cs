using System;

using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using Objects.Commun;




/// <summary>
///
/// Description       : Fonction de Chargement de l'interface de gestion des tarces
/// Date              : 11/06/2015
/// Version           : 1.0.8
/// 
/// </summary>


namespace Modules.Commun.WebUI
{
    public partial class Modules_Commun_WebUI_TraceManagement : System.Web.UI.Page
    {
        /// <summary>
        /// Stores this screen's processing number in the session on every load so access-right
        /// checks read the trace management code rather than that of the page visited before.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {          

            //Numero de traitement pour les contrainte de droit d'accès
            Session["Numtraitement"] = Objects.Commun.Commun.MANGEMENTTRACETRAIT;
           
        }

        /// <summary>
        /// Empty override: lets controls be rendered outside a server form without ASP.NET
        /// throwing.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
           
        }
    }
}
