/*
 * Code-behind page for UserLanlguage. Its protected fields are filled by the ASP page that derives
 * from it when that page builds its tree. Page_Load does nothing, and the Profile and
 * ApplicationInstance accessors only cast context objects.
 */
namespace Modules.Users.WebUI {
    using ASP;
    using System;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    public class Modules_Users_WebUI_UserLanlguage : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// Assigned when the derived page builds the user control inside PnlOption.
        /// </summary>
        protected modules_users_controls_userlanlguage_ascx UserLanlguage1;
        
        protected System.Web.UI.WebControls.Panel PnlOption;
        
        protected System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Empty handler; the page adds no load-time work to what the user control does.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
        }

        /// <summary>
        /// Typed cast of the context profile; throws if it is not a ProfileCommon.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
