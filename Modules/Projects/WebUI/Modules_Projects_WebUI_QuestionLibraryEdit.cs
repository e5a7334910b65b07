/*
 * Holds protected fields for the question library edit page's head, manager, QuestionLibraryEdit
 * user control, zone, parameter panel and form. It also holds two properties that cast the
 * context's profile and application instance to ProfileCommon and ASP.global_asax, and it requires
 * session state.
 */
namespace Modules.Projects.WebUI {
    using System.Web.UI;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.SessionState;
    using Resources;
    
    
    public partial class Modules_Projects_WebUI_QuestionLibraryEdit : System.Web.UI.Page , System.Web.SessionState.IRequiresSessionState {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected global::ASP.modules_projects_controls_questionlibraryedit_ascx QuestionLibraryEdit1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected global::System.Web.UI.WebControls.Panel PnlParameterEdit;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                // Direct cast, so a profile of another type throws InvalidCastException, while a
                // null profile yields null.
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
