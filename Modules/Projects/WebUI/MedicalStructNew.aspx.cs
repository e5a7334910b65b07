/*
 * Page hosting the medical structure creation control; on each load it sets the page title from
 * the Messages resources, and its Profile and ApplicationInstance accessors cast the current
 * context's objects to the application's types.
 */
namespace Modules.Projects.WebUI
{
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    public class Modules_Projects_WebUI_MedicalStructNew : System.Web.UI.Page, IRequiresSessionState
    {
        protected WebPartManager WebPartManager1;
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_MedicalStructNew MedicalStructNew1;
        protected WebPartZone WebPartZone1;
        protected Panel Pnl;
        protected HtmlForm form1;

        protected ProfileCommon Profile
        {
            // The cast throws if the request's profile is not a ProfileCommon.
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected global::ASP.global_asax ApplicationInstance
        {
            get { return (global::ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// The page_ load.
        /// </summary>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="e">
        /// The e.
        /// </param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // The title is set on every request, postbacks included, so it follows the resource
            // for the current UI culture.
            this.Page.Title = Resources.Messages.PageTitle_LblAddMedicaStruct;
        }
    }
}
