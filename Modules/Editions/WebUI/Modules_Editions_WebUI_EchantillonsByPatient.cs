/*
 * Page code-behind that, on each load, records a constant from the Commun class in session state
 * under "Numtraitement".
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.Profile;
using Objects.Manager.BS;
using Objects.StructureAdmin.BS;
using Objects.EditionSynthesis.BS;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_EchantillonsByPatient : System.Web.UI.Page
    {
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Pages share this key, so whichever page loaded last in the session decides the
            // stored value.
            Session["Numtraitement"] = Objects.Commun.Commun.ECHANIENTBYPATIENTTREAT;
        }
    }
}
