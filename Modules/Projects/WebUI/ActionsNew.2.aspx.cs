/*
 * On every load, the parameter panel is made visible only when IsUserConnected, given this page's
 * file name, returns true.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_ActionsNew : PageBase
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            string emailpage = "ActionsNew.aspx";

            if (IsUserConnected(emailpage))
            {
			// Visibility is set only here, so a false check leaves the panel unchanged by this
			// method.
			PnlParameterEdit.Visible = true;
            }
        }
    }
}
