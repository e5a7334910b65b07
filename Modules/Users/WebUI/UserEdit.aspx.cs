/*
 * Code-behind for the edit-user page; its only logic sets the page title when the page loads.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using Resources;

namespace Modules.Users.WebUI
{
    public partial class Modules_Users_WebUI_UserEdit : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // The title is read from the Messages resource, so it follows the current UI culture.
            Page.Title = Resources.Messages.PageTitle_LblEditUser;
        }
    }


}
