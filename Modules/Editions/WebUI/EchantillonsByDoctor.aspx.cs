/*
 * Records the ECHANTIENTBYDOCTORTREAT constant under the session key Numtraitement whenever the
 * page loads; no other server logic runs here.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;


namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_EchantillonsByDoctor : System.Web.UI.Page
    {
      

        protected void Page_Load(object sender, EventArgs e)
        {
            // Assigned on every request, postbacks included, replacing whatever value the key
            // held.
            Session["Numtraitement"] = Objects.Commun.Commun.ECHANTIENTBYDOCTORTREAT;
        }

    }
}
