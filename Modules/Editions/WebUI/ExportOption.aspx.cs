/*
 * Page code-behind whose load handler does nothing, so no server-side logic runs on load.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_ExportOption : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
