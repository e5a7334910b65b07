// ------------------------------------------------------------------------
// Modules/Projects/WebUI/ConfirmDeleteProject.aspx.cs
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
    /// Code-behind for the confirm-delete page. IRequiresSessionState grants it session access, but
    /// its own code never reads or writes the session.
    /// </summary>
    public class Modules_Projects_WebUI_ConfirmDeleteProject : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Empty handler: the page does no work of its own on load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_confirmdeleteproject_ascx ConfirmDeleteProject1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone Wpz1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        /// <summary>
        /// Casts the request's profile to ProfileCommon. The cast throws if the configured profile
        /// has another type and yields null when the context has no profile.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

		/// <summary>
		/// Same kind of cast for the application object, typed as the global_asax class.
		/// </summary>
		protected global::ASP.global_asax ApplicationInstance
		{
			get
			{
				return (global::ASP.global_asax)(this.Context.ApplicationInstance);
			}
		}
    }
}
