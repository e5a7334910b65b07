/*
 * Page code-behind that declares references to its head, form, web part manager and zone, a panel
 * and a header user control, and leaves its load handler empty.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Commun_WebUI_ReferentielNewHeader : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected ASP.modules_commun_controls_referentielnewheader_ascx ReferentielNewHeader1;
        protected WebPartZone WebPartZone1;
        protected Panel PnlParameterNew;
        protected HtmlForm form1;

        /// <summary>
        /// Typed view of the context's profile, hiding the base member; like ApplicationInstance
        /// below, the cast throws InvalidCastException if the object has another type.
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


        protected void Page_Load(object sender, EventArgs e)
        {

        }
}
}
