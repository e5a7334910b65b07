/*
 * Code-behind with no server-side logic; implementing IRequiresSessionState gives the page
 * read-write session access.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using BLL;
using System.Web.SessionState;
namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_FollowUpNew : System.Web.UI.Page,IRequiresSessionState
    {
        /// <summary>
        /// Empty: the page does no setup on load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
      }
}
