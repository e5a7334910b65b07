/*
 * Code-behind for a page with no server logic; its requests still get read-write session state
 * through IRequiresSessionState.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_FollowUpSend : Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Does nothing on load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

        }
       
    }
}
