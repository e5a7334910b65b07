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
    /// <summary>
    /// EventFiches.aspx shows the event sheets of a project and the detail of the selected sheet
    /// </summary>
    public partial class Modules_Projects_WebUI_EventFiches : System.Web.UI.Page
    {
        /// <summary>
        /// Stores this page's treatment code in the session on every request, so later code reading
        /// "Numtraitement" sees the event sheet code while this page is in use.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Set the userdata treatment Code
            Session["Numtraitement"] = Objects.Commun.Commun.EVENTFICHETREAT;
        }
        /// <summary>
        /// Left empty so controls can render outside the server form without an exception.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
            /* Skips the server form check */
        }
    }
}
