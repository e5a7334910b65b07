/*
 * Page code-behind that stores a constant from the Commun class under the session key
 * "Numtraitement" on each load.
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
    public partial class Modules_Editions_WebUI_DetailNbreInclusions : System.Web.UI.Page
    {
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Any earlier value under this key, including one set by another page, is replaced.
            Session["Numtraitement"] = Objects.Commun.Commun.DETAILNBINCLUSIONPATIENTSTREAT;
        }
    }
}
