/*
 * Page code-behind whose load handler sets the browser title from the localized Messages resources
 * on every request, postbacks included.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_ProjectFormView : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            Page.Title = Resources.Messages.PageTitle_LblFormAperçu;
        }
    }
}
