/*
 * On every request, the load handler stores Commun.FUPINDAYTREAT in session state under the key
 * "Numtraitement".
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_FollowUpInDAy : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on postbacks too and replaces any value already stored under this key.
            Session["Numtraitement"] = Objects.Commun.Commun.FUPINDAYTREAT;
        }
    }
}
