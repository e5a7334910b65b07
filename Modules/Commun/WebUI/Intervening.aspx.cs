/*
 * Marks the session as handling the intervening treatment on each page load, and allows controls
 * to render outside a server form.
 */
using System;
using System.Web.UI;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Parameters_WebUI_Intervening : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Objects.Commun.Commun.INTERVENINGTREAT;
        }

        /// <summary>
        /// An empty override skips the ASP.NET check that throws when a control renders outside a
        /// server form.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
