/*
 * Code-behind for a Web Forms page hosting one user control in a web part zone, with typed
 * shortcuts to the request's profile and application instance.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.WebUI
{
    public class Modules_Projects_WebUI_UserReplacementsNew : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected ASP.modules_projects_controls_userreplacementsnew_ascx UserReplacementsNew1;
        protected WebPartZone WebPartZone1;
        protected Panel PnlNew;
        protected HtmlForm form1;

        /// <summary>
        /// Hides Page.Profile by casting the context's profile to ProfileCommon, which throws
        /// InvalidCastException if the profile is another type.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }
        /// <summary>
        /// Same pattern for the application object, typed as the global_asax class.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
