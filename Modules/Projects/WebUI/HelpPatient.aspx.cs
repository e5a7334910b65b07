/*
 * Help page code-behind that empties the Numtraitement session entry on each load and lets
 * controls render outside a server form.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_HelpPatient : System.Web.UI.Page
    {

        protected void Page_Load(object sender, EventArgs e)
        {
            // No IsPostBack check, so postbacks also empty it.
            Session["Numtraitement"] = "";

        }

        /// <summary>
        /// Empty body skips the base check that throws for controls rendered outside a runat=server
        /// form.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
