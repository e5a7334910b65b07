/*
 * Records the TRACKINGREPORTTREAT constant under the session key Numtraitement whenever the page
 * loads.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;


namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_ActivityRepport : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on postbacks too, since IsPostBack is not checked, and overwrites any value
            // already under that key.
            Session["Numtraitement"] = Objects.Commun.Commun.TRACKINGREPORTTREAT;
        }

    }
}
