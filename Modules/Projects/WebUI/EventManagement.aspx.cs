// --------------------------------------------------------------------------------
// Modules/Projects/WebUI/EventManagement.aspx.cs
// --------------------------------------------------------------------------------/
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
	public partial class Modules_Projects_WebUI_EventManagement: System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
	{
		/// <summary>
		/// Runs on every request, postbacks included, and overwrites Session["Numtraitement"] with
		/// the event-manager constant. IRequiresSessionState gives the page the write access this
		/// needs. Projects and UserReplacements store their own constants under the same key, so
		/// the value shows whichever of these pages loaded last in the session.
		/// </summary>
		protected void Page_Load(object sender, EventArgs e)
		{
			Session["Numtraitement"] = Objects.Commun.Commun.EVENTMANAGERTREAT;
		}
        
        /// <summary>
        /// One of two web part connections on this page; nothing in this class configures either of
        /// them.
        /// </summary>
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection Wpc1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection Wpc2;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_projectheader_ascx ProjectHeader1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected global::ASP.modules_projects_controls_eventlist_ascx EventList1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
        
        protected global::ASP.modules_projects_controls_eventdetail_ascx EventDetail1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone3;
    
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
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        /// <summary>
        /// Empty override skips the base check that throws when a control that needs a server form
        /// is rendered outside one, so such controls can be rendered on their own, for example into
        /// a separate writer.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
