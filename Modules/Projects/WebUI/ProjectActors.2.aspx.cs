// ------------------------------------------------------------------------
// Modules/Projects/WebUI/ProjectActors.aspx.cs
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
    /// Base class of ASP.modules_projects_webui_projectactors_aspx, whose builder methods assign
    /// each control field below.
    /// </summary>
    public class Modules_Projects_WebUI_ProjectActors : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Empty: the page reads no parameters and writes no session value on load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

        }
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// Holds the ProjectActor control. The zone template assigns it each time it runs, so it
        /// stays null until WebPartZone1 instantiates its template.
        /// </summary>
        protected global::ASP.modules_projects_controls_projectactor_ascx ProjectActor1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// Absolutely positioned panel that contains WebPartManager1 and WebPartZone1.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel Pnl;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        /// <summary>
        /// Casts the request's profile to ProfileCommon; the cast yields null when the context has
        /// no profile.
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
    }
}
