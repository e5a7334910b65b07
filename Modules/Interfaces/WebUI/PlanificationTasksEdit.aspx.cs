#region

using System;
using Objects.Commun;

#endregion

namespace Modules.Interfaces.WebUI
{
    using Commun = Objects.Commun.Commun;
    ///<summary>
    ///Page:Modifier une tâche de planification
    ///</summary>
    public partial class PlanificationTasksEdit : System.Web.UI.Page
    {
        #region Events

        /// <summary>
        /// Chargement de la page
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            //Type du traitement en cours
            Session["Numtraitement"] = Commun.PLANIFICATIONTASKTREAT;
        }

        /// <summary>
        /// Empty override skips the server-form check, so controls can render outside a
        /// runat=server form without an exception.
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control)
        {
        }

        #endregion
    }
}
