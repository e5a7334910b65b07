/*
 * Code-behind for the follow-up page; each load stores the FOLLOWUPTREAT constant in session under
 * Numtraitement, overwriting any earlier value.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using Resources;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_FollowUp : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Objects.Commun.Commun.FOLLOWUPTREAT;
        }

        /// <summary>
        /// Left empty so a control rendered outside a server form does not throw, as the base Page
        /// check would.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
