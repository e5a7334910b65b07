/*
 * Code-behind for a task-editing page that declares fields for its head, form, web part manager
 * and zone, popup panel and edit control, and sets the page title on each load.
 */
namespace Modules.Interfaces.WebUI
{
    public class Modules_Interfaces_WebUI_PlanificationTasksEdit : System.Web.UI.Page
    {
        /// <summary>
        /// ASP.NET fills these protected fields from the markup controls whose IDs match, so each
        /// name must stay in step with the markup.
        /// </summary>
        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected Modules.Interfaces.Controls.Modules_Interfaces_Controls_PlanificationTasksEdit PlanificationTasksEdit1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected System.Web.UI.WebControls.Panel PnlPopUp;
        protected System.Web.UI.HtmlControls.HtmlForm form1;

        /// <summary>
        /// Runs on every request, postbacks included, so the title is set again from the resource
        /// string each time.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            //Affectation du titre de la page
            Page.Title = Resources.Messages.PageTitle_LblEditTask;
        }
    }
}
