/*
 * Code-behind for an ASP.NET Web Forms page; its Page_Load handler is empty, so loading runs no
 * custom server code.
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
    public partial class Modules_Projects_WebUI_PatientCancelQuotas : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        } 
    }
}
