/*
 * Page code-behind whose only work is to write a fixed constant from the shared Commun class into
 * the session entry "Numtraitement" each time the page loads.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.Profile;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_ActivityRepport : System.Web.UI.Page
    {
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // There is no postback check, so this write repeats on every request to the page.
            Session["Numtraitement"] = Objects.Commun.Commun.ACTIVITYTREAT;
        }
    }
}
