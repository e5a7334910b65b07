/*
 * Code-behind for the authorization page: it stores a fixed constant under the session key
 * Numtraitement on every load and turns off the server-form rendering check.
 */
using Objects.Commun;
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

namespace Modules.Users.WebUI
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Users_WebUI_AUthorization : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // This runs on postbacks too, because IsPostBack is not checked.
            Session["Numtraitement"] = Commun.AUTHORIZATIONTRAIT;
        }

        /// <summary>
        /// Left empty, so a control that renders outside a server form raises no exception.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {

        }
    }
}
