/*
 * Code-behind for the reference edit page; its only logic sets the page title from the Messages
 * resources on each load.
 */
using System;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Resources;

namespace Modules.Commun.WebUI
{
    using Messages = Resources.Messages;
    public partial class Modules_Commun_WebUI_ReferencielEdit : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on postbacks too, since there is no IsPostBack check.
            Page.Title = Messages.PageTitle_LblEditReferenciel;
        }
    }
}
