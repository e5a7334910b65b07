using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Resources;

namespace Modules.Projects.WebUI
{
    /// <summary>
    /// ProjectsNew page is the entry form of a new project
    /// </summary>
    public partial class Modules_Projects_WebUI_ProjectsNew: System.Web.UI.Page
    {
        /// <summary>
        /// The title comes from the Messages resources, so it follows the request culture; the
        /// empty title tag in the markup is filled here.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Modify the title according to the current language
            Page.Title = Resources.Messages.PageTitle_LblNewProject;
        }
    }
}
