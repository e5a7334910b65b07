/*
 * Code-behind class for an ASP.NET Web Forms page whose Page_Load handler is empty and adds no
 * server-side logic on load.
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
    public partial class Modules_Projects_WebUI_PatientResponsibilitie : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        } 
    }
}
