/*
 * Shows the task-tracking list control and its detail control in two web part zones under one
 * WebPartManager, with a web part connection field. Each load writes the tracking treatment code
 * into session under "Numtraitement", replacing any value another page stored there. The empty
 * render check override lets controls render outside the server form.
 */
#region

using System;
using System.Web;
using Objects.Commun;

#endregion

namespace Modules.Interfaces.WebUI
{
    using Commun = Objects.Commun.Commun;
    /// <summary>
    /// Page : Suivi des tâches planifiés
    /// </summary>
	public partial class Modules_Interfaces_WebUI_SuiviTasks : System.Web.UI.Page
	{
        #region Controls

        protected System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic2;
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected ASP.modules_interfaces_controls_suivitasks_ascx SuiviTasks1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        /// <summary>
        /// This field uses the control's code-behind class, while SuiviTasks1 uses the generated
        /// ASP type.
        /// </summary>
        protected Modules.Interfaces.Controls.Modules_Interfaces_Controls_SuiviTasksDetail SuiviTasksDetail1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;

        #endregion

        #region Events

        /// <summary>
        /// Chargement de la page
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            //Type du traitement en cours
            Session["Numtraitement"] = Commun.SUIVITASKTREAT;
        }

        /// <summary>
        /// An empty body skips the base check, which throws when a control renders outside a
        /// runat="server" form.
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control)
        {
        }

        #endregion
	}
}
