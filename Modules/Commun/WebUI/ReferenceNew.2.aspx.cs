/*
 * Provides a page class with no behavior of its own beyond what the base ASP.NET Page class
 * supplies.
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
    public partial class Modules_Commun_WebUI_ReferenceNew : System.Web.UI.Page
    {
        /// <summary>
        /// Left empty, so any request to this page runs no page-specific load logic.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
