/*
 * Code-behind for the project actors page; each load, postbacks included, sets the page title from
 * the localized Messages resource.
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
    public partial class Modules_Projects_WebUI_ProjectActors : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            this.Page.Title = Resources.Messages.PageTitle_LblProjectActor;
        }
    }
}
