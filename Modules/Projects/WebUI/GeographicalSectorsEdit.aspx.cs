/*
 * Sets a localized page title on load; the page otherwise runs no server logic but keeps
 * read-write session state.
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
    public partial class Modules_Projects_WebUI_GeographicalSectorsEdit : Page, System.Web.SessionState.IRequiresSessionState
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Read from the Messages resource class, so the title follows the resource lookup
            // culture.
            Page.Title = Resources.Messages.PageTitle_LblEditGeographicalStruct;
        }
    }
}
