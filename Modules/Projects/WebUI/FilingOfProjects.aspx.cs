/*
 * Page code-behind that marks the session with the filing treatment number on each load and turns
 * off the server-form rendering check.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;


using Objects.Commun;
using Resources;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_FilingOfProjects : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Objects.Commun.Commun.FILINGPROJECTTREAT;
        }

        /// <summary>
        /// An empty override skips the base check that throws when a control renders outside a
        /// server form.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
