/*
 * Code-behind for the user-options page; its load handler is empty, so this class does no
 * server-side setup when the page loads.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;

namespace Modules.Users.WebUI
{
    public partial class Modules_Users_WebUI_UserOption : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
