/*
 * Shows the new-task control in one web part zone, with a panel field named for a pop-up. Each
 * load, postbacks included, sets the browser title from the localized Messages resources.
 */
#region

using System;
using Objects.Commun;

#endregion

namespace Modules.Interfaces.WebUI
{
    /// <summary>
    /// Page: Ajouter une tâche de planification
    /// </summary>
    public partial class Modules_Interfaces_WebUI_PlanificationTasksNew : System.Web.UI.Page
    {
        #region Controls

        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected ASP.modules_interfaces_controls_planificationtasksnew_ascx PlanificationTasksNew1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected System.Web.UI.WebControls.Panel PnlPopUp;
        protected System.Web.UI.HtmlControls.HtmlForm form1;

        #endregion

        #region Events

        protected void Page_Load(object sender, EventArgs e)
        {
            // The text comes from the resource file that matches the current UI culture, so the
            // title follows the user's language.
            Page.Title = Resources.Messages.PageTitle_LblNewTask;
        }

        #endregion
    }
}
