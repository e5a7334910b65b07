using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;

namespace Modules.Projects.WebUI
{
    using Commun = Objects.Commun.Commun;
    /// <summary>
    /// ProjectIntervening page is the intervening page
    /// </summary>
    public partial class Modules_Projects_WebUI_ProjectIntervening : System.Web.UI.Page
    {
        /// <summary>
        /// Replaces the session "Numtraitement" value with the participants list code on each load;
        /// whichever page loaded last decides the value.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Set the userdata treatment Code
            Session["Numtraitement"] = Commun.PRJINTERVENINGTREAT;
        }
        /// <summary>
        /// Empty override so controls rendered outside the server form do not throw.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
            /* Skips the server form check */
        }
    }
}
