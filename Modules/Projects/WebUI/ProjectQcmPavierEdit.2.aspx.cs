/*
 * On each load, calls IsUserConnected with this page's file name and sets no controls of its own.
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
    public partial class Modules_Projects_WebUI_ProjectQcmPavierEdit : PageBase
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            string emailpage = "ProjectQcmPavierEdit.aspx";            

            // The true branch is empty, so only the call's own effects apply.
            if (IsUserConnected(emailpage))
            {
            }
        }
    }
}
