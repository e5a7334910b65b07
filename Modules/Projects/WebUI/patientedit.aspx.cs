/*
 * Code-behind for the patient edit page. It declares the fields for its head, manager,
 * PatientEdit1 control, zone, pop-up panel and form. On every load it sets the page title from a
 * localized message resource. Two typed properties cast the request's profile and application
 * instance.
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
    
    
    public class Modules_Projects_WebUI_PatientEdit : global::System.Web.UI.Page, IRequiresSessionState {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// Typed by the control's code-behind class rather than by a class in the ASP namespace.
        /// </summary>
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_PatientEdit PatientEdit1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected global::System.Web.UI.WebControls.Panel PnlPopUp;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        protected void Page_Load(object sender, EventArgs e) {
            // Runs on every request, postbacks included. Setting Page.Title needs a server-side
            // head on the page, or the setter throws.
            this.Page.Title = Resources.Messages.PageTitle_LblEditPatient;
        }
        
        protected global::ProfileCommon Profile {
            get {
                // Throws on a failed cast if Context.Profile is not a ProfileCommon.
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global::ASP.global_asax ApplicationInstance {
            get {
                // Direct cast of the request's application instance to global_asax.
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
