/*
 * Code-behind page for ConnectionManagement. On each load it records Commun.CONNECTIONTRAIT in
 * session, and IRequiresSessionState gives it session access. It also turns off the server-form
 * rendering check and exposes typed Profile and application accessors.
 */
namespace Modules.Users.WebUI {
    using ASP;
    using Objects.Commun;
    using System;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    public class Modules_Users_WebUI_ConnectionManagement : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        protected modules_users_controls_connectionmanagement_ascx ConnectionManagement1;
        
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected void Page_Load(object sender, System.EventArgs e) {
            // Runs on every load, postbacks included, and overwrites whatever value is already
            // stored under Numtraitement.
            Session["Numtraitement"] = Commun.CONNECTIONTRAIT;
        }
        
        /// <summary>
        /// Empty override, so controls rendered outside a server form raise no error from this
        /// check.
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control) {
        }

        /// <summary>
        /// Casts the context profile to ProfileCommon; the cast throws if the profile is of another
        /// type.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Casts the running application instance to global_asax; this throws if it is of another
        /// type.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
