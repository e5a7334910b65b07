/*
 * Gives the project edit page its localized title on each load, with read-write session state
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
    public partial class Modules_Projects_WebUI_ProjectsEdit : Page, System.Web.SessionState.IRequiresSessionState
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Set on every request, postbacks included.
            Page.Title = Resources.Messages.PageTitle_LblEditProject;
        }
    }
}
