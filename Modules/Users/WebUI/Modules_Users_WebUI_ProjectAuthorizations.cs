namespace Modules.Users.WebUI {
    using ASP;
    using Objects.Commun;
    using System;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Page for the project authorizations of a user (its code-behind was not shipped, the compiled
    /// page names it). It hosts the user list ProjectCodeList1, connected to
    /// ProjectAuthorisedList1, and marks the session with the current processing step.
    /// </summary>
    public class Modules_Users_WebUI_ProjectAuthorizations : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        protected System.Web.UI.WebControls.WebParts.WebPartManager WpmUser;
        
        protected System.Web.UI.WebControls.WebParts.WebPartConnection Wpc1;
        
        protected System.Web.UI.WebControls.WebParts.WebPartZone Wpz1;
        
        protected System.Web.UI.WebControls.WebParts.WebPartZone Wpz2;
        
        protected modules_users_controls_projectcodelist_ascx ProjectCodeList1;
        
        protected modules_users_controls_projectauthorisedlist_ascx ProjectAuthorisedList1;
        
        protected void Page_Load(object sender, System.EventArgs e) {
            Session["Numtraitement"] = Commun.PROJECTAUTHORISATIONTREAT;
        }
        
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control) {
        }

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
