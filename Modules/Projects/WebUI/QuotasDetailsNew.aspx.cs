/*
 * ASP.NET page class that runs no code of its own when loaded.
 */
using System;
using System.Web.UI;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_QuotasDetailsNew : Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
