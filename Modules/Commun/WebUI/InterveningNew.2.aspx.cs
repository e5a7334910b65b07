/*
 * Declares a page class that relies entirely on the base ASP.NET Page lifecycle and adds no logic.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Modules.Commun.Controls;
using Utilitys;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Parameters_WebUI_InterveningNew : System.Web.UI.Page
    {
        /// <summary>
        /// Does nothing, so page loads and postbacks do no server-side work specific to this page.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
