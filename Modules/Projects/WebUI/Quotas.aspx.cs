/*
 * Code-behind for the quotas page, declaring the fields for its Web Parts connections, manager,
 * zones and three user controls. On every load, including postbacks, it records the
 * quota-management treatment constant in session. It also disables the server-form rendering
 * check, and exposes the request's profile and application object through typed casts.
 */
namespace Modules.Projects.WebUI {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Xml.XPath;
    
    
    /// <summary>
    /// IRequiresSessionState gives the page read-write session access, which Page_Load needs in
    /// order to write to Session.
    /// </summary>
    public class Modules_Projects_WebUI_Quotas : global::System.Web.UI.Page, IRequiresSessionState {
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection WebPartConnection1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_projectheader_ascx ProjectHeader1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected global::ASP.modules_projects_controls_quotasheaderlist_ascx QuotasHeaderList1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
        
        protected global::ASP.modules_projects_controls_quotasdetaillist_ascx QuotasDetailList1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone3;
        
        protected void Page_Load(object sender, EventArgs e) {
            // The key "Numtraitement" is overwritten on each load with the same constant,
            // replacing any earlier value.
            Session["Numtraitement"] = Objects.Commun.Commun.QUOTAMANAGEMENTTREAT;
        }
        
        /// <summary>
        /// Left empty so the base check, which throws when a control that needs a server form
        /// renders outside one, does not run on this page.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control) {
        }
        
        protected global::ProfileCommon Profile {
            get {
                // A direct cast: it throws if Context.Profile is not a ProfileCommon.
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global::ASP.global_asax ApplicationInstance {
            get {
                // Casts the running application instance to the global_asax type; a different type
                // would throw.
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
