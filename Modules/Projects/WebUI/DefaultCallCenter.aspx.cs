/*
 * Code-behind for a page that runs no server logic; IRequiresSessionState gives its requests
 * read-write session access.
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
    public partial class Modules_Projects_WebUI_DefaultCallCenter : Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Empty handler, so loading the page changes nothing.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
