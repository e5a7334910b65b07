/*
 * Stores a fixed treatment constant in session on every load, and lets controls render outside a
 * server form.
 */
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
    public partial class Modules_Projects_WebUI_PatientManagement : System.Web.UI.Page
    {
        /// <summary>
        /// Page load
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Rewritten on each load and postback, so later requests in this session see this
            // value until overwritten.
            Session["Numtraitement"] = Commun.PATIENTMANAGERTREAT;
        }

        /// <summary>
        /// Empty override skips the base check that throws when a control renders outside a
        /// runat=server form.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
