/*
 * Page code-behind that sets the session entry "Numtraitement" to a Commun class constant each
 * time the page loads.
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
    public partial class Modules_Editions_WebUI_EchantillonsCalculeByDoctor : System.Web.UI.Page
    {
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Postbacks also run this, so the value is rewritten on every request.
            Session["Numtraitement"] = Objects.Commun.Commun.ECHANTIENTCALCULBYDOCTORTREAT;
        }
    }
}
