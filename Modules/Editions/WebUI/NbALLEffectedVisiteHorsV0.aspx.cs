/*
 * Records the NBEFFECTEDVISIENONV0TREAT constant under the session key Numtraitement whenever the
 * page loads.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Commun;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_NbALLEffectedVisiteHorsV0 : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Set on postbacks as well, overwriting any value stored earlier under the same key.
            Session["Numtraitement"] = Objects.Commun.Commun.NBEFFECTEDVISIENONV0TREAT;            
        }        
    }
}
