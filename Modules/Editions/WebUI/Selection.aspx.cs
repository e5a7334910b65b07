/*
 * The page's load handler is empty, so loading this page runs no code from this class.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.Security;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_Selection : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
