/*
 * Shows the scheduled-task list control and its detail control in two web part zones run by one
 * WebPartManager, alongside a web part connection field. On every load, postbacks included, it
 * writes the scheduling-task treatment code into session under "Numtraitement", where code
 * elsewhere can read which treatment is current. The empty render check override lets controls
 * render outside the server form.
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
    /// Page : Planification des tâches
    /// </summary>
	public partial class Modules_Interfaces_WebUI_PlanificationTasks : System.Web.UI.Page
	{
        #region Controls

        protected System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic2;
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected ASP.modules_interfaces_controls_planificationtasks_ascx PlanificationTasks1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected ASP.modules_interfaces_controls_planificationtasksdetail_ascx PlanificationTasksDetail1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;

        #endregion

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
        /// An empty body skips the base check, which throws HttpException when a server control is
        /// rendered outside a form marked runat="server".
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control)
        {
        }

        #endregion
	}
}
