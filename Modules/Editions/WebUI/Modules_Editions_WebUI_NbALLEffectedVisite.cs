/*
 * Page code-behind that writes a constant from the Commun class into session under "Numtraitement"
 * whenever the page loads.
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
    public partial class Modules_Editions_WebUI_NbALLEffectedVisite : System.Web.UI.Page
    {
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // This overwrites any value already stored under the key, including one set by another
            // page.
            Session["Numtraitement"] = Objects.Commun.Commun.NBEFFECTEDVISIEV0TREAT;
        }
    }
}
