using System;
using System.Web.UI;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_UserReplacementsEdit : Page
    {
        /// <summary>
        /// Runs on every request to this page, including postbacks, and does nothing.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
