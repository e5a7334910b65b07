/*
 * User control code-behind with an empty load handler; its two properties hide the inherited
 * Profile and ApplicationInstance members and return the context's profile and application objects
 * cast to typed forms, throwing InvalidCastException on a mismatch.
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
    public partial class Modules_Commun_Controls_ReferencielEdit : System.Web.UI.UserControl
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
        
        protected new ASP.global_asax ApplicationInstance
        {
            get{
                    return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
