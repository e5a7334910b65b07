/*
 * Code-behind for the quota management page, which needs session access.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Resources;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_QuotaManagement : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        protected global::ASP.masters_commun_controls_currentconstruction_ascx CurrentConstruction1;

        protected void Page_Load(object sender, EventArgs e)
        {
            // Writes an empty string rather than removing the key, so later readers of
            // Numtraitement get "" instead of null.
            Session["Numtraitement"] = "";
        }

        /// <summary>
        /// Empty override that skips the base check, which throws when a control renders outside a
        /// server form.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
    }
}
