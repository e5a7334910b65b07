// ------------------------------------------------------------------------
// Modules/Projects/WebUI/QuotasDetailsEdit.aspx.cs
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
    /// Declares the same set of fields as the ProjectActors page: head, manager, one zone, a panel
    /// and the form, but with the QuotasDetailsEdit1 control in place of ProjectActor1.
    /// </summary>
    public class Modules_Projects_WebUI_QuotasDetailsEdit : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Empty: unlike Projects or EventManagement, this page leaves Session["Numtraitement"]
        /// unchanged.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_quotasdetailsedit_ascx QuotasDetailsEdit1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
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
