/*
 * Code-behind for an export error page whose load handler does no work on any request.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Interfaces.WebUI
{
    public partial class Modules_Interfaces_WebUI_ExportDataError : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
