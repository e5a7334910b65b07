/*
 * Records the EVENTBYTYPE constant under the session key Numtraitement on each page load,
 * postbacks included.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_StatistiqueByEventType : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Objects.Commun.Commun.EVENTBYTYPE;
        }

    }
}
