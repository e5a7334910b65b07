/*
 * Marks the session with a processing-type constant on each load, and lets controls render outside
 * a server form.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;

namespace Modules.Projects.WebUI
{    
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_WebUI_GeographicalSectors : Page, System.Web.SessionState.IRequiresSessionState
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Stored in session state so later requests in the same session can read which
            // processing type is active.
            Session["Numtraitement"] = Commun.GEOGRAPHICALSECTORTREAT;
        }

        /// <summary>
        /// Left empty so rendering a control outside a server form does not throw.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
          
    }
}
