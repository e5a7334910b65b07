// ------------------------------------------------------------------------
// Modules/Projects/WebUI/Projects.aspx.cs
// ------------------------------------------------------------------------/
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    /// <summary>
    /// Projects page with fields for a project list control and a project detail control, each in
    /// its own zone, plus one web part connection.
    /// </summary>
    public class Modules_Projects_WebUI_Projects : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Writes the project constant to Session["Numtraitement"] on every load, postbacks
        /// included. It replaces any value that EventManagement or UserReplacements stored under
        /// that key.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Objects.Commun.Commun.PROJECTTREAT;
        }
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection Wpc1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_projectlist_ascx ProjectList1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected global::ASP.modules_projects_controls_projectdetail_ascx ProjectDetail1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;

        /// <summary>
        /// Casts the request's profile to ProfileCommon and throws if the configured profile has
        /// another type.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
		protected global::ASP.global_asax ApplicationInstance
		{
			get
			{
				return (global::ASP.global_asax)(this.Context.ApplicationInstance);
			}
		}
        /// <summary>
        /// Empty override turns off the server-form rendering check, as on the EventManagement
        /// page.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
