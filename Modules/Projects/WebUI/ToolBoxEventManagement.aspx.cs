/*
 * Sets the page title from a localized resource string on every load, postbacks included.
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
    public partial class Modules_Projects_WebUI_ToolBoxEventManagement : System.Web.UI.Page
    {
        #region Evènement Page_Load

        protected void Page_Load(object sender, EventArgs e)
        {
            // Global resources are looked up for the current UI culture, so the title follows the
            // request's language.
            Page.Title = Resources.Messages.PageTitle_LblNewEvent;
        }
        #endregion
    }
}
