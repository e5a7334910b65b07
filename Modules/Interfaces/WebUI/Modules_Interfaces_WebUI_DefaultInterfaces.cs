/*
 * Code-behind page class with an empty load handler, so requests to this page run no code of their
 * own here.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Interfaces.WebUI
{
    public class Modules_Interfaces_WebUI_DefaultInterfaces : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {}
    }
}
