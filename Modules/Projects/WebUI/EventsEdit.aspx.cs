/*
 * Code-behind for the event edit page; each load, postbacks included, sets the page title from the
 * localized resource class imported under the alias Messages.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Resources;

namespace Modules.Projects.WebUI
{
    using Messages = Resources.Messages;
    public partial class Modules_Projects_WebUI_EventsEdit : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            this.Page.Title = Messages.PageTitle_LblEditEvent;
        }
    }
}
