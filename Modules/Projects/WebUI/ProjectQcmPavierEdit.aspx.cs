/*
 * Code-behind for a web-parts page declaring a manager, one zone, a panel and a form, with no
 * hosted control field. On load it sets the localized title.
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
    public class Modules_Projects_WebUI_ProjectQcmPavierEdit : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected WebPartZone WebPartZone1;
        protected Panel PnlParameterEdit;
        protected HtmlForm form1;

        protected void Page_Load(object sender, EventArgs e)
        {
            // Set on every request, postbacks included, from the resource string for the current
            // culture.
            Page.Title = Resources.Messages.PageTitle_LblEditPave;
        }
    }
}
