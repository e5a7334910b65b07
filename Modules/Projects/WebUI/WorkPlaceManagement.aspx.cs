/*
 * Code-behind for the workplace management page. It declares the head, manager, user control,
 * zone, panel and form fields that the derived page class fills while building its tree. Page_Load
 * is empty, and the two properties cast the request's profile and application instance to their
 * typed forms.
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
    
    
    public class Modules_Projects_WebUI_WorkPlaceManagement : global::System.Web.UI.Page, IRequiresSessionState {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_workplacemanagement_ascx WorkPlaceManagement1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// Assigned when the derived class builds the panel, with WebPartManager1 and WebPartZone1
        /// nested inside it.
        /// </summary>
        protected global::System.Web.UI.WebControls.Panel Pnl;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        protected global::ProfileCommon Profile {
            get {
                // A cast, not a conversion: it throws if the profile is of another type.
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global::ASP.global_asax ApplicationInstance {
            get {
                // Direct cast of the current application instance to global_asax.
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        protected void Page_Load(object sender, EventArgs e) {
        }
    }
}
