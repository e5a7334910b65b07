/*
 * Sets the page title from a localized resource on each load and gives typed access to the current
 * profile and application instance; the protected fields hold the page's head, form, web part
 * manager and zone, panel and user control.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Parameters_WebUI_InterveningNew : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected Modules.Commun.Controls.Modules_Parameters_Controls_InterveningNew InterveningNew1;
        protected WebPartZone WebPartZone1;
        protected Panel PnlParameterEdit;
        protected HtmlForm form1;

        protected void Page_Load(object sender, EventArgs e)
        {
            this.Page.Title = Resources.Messages.PageTitle_LblAddIntervenning;
        }

        /// <summary>
        /// The new modifier hides the base Profile; the cast throws InvalidCastException if
        /// Context.Profile is not a ProfileCommon.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get{
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected new ASP.global_asax ApplicationInstance
        {
            get{
                    return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
