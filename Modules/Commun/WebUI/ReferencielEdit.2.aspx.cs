/*
 * Page code-behind whose load handler is empty; it only hides the base Profile and
 * ApplicationInstance members with properties that cast the current context's objects to their
 * typed forms.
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
    public partial class Modules_Commun_WebUI_ReferencielEdit : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
        }

        protected new ProfileCommon Profile
        {
            get{
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if the running application object has another type.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get{
                    return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
