/*
 * ASP.NET page code-behind that places three reference user controls in web-part zones, which are
 * linked by two web-part connections declared in markup. On each load it stores the REFERENCETREAT
 * constant in session, and it turns off the server-form rendering check.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Commun_WebUI_Reference : System.Web.UI.Page
    {
        protected WebPartConnection ConnexionStatic1;
        protected WebPartConnection ConnexionStatic2;
        protected WebPartManager WebPartManager1;
        protected Modules.Commun.Controls.Modules_Commun_Controls_ReferenceKeyWordReferenceList ReferenceKeyWordReferenceList1;
        protected WebPartZone WebPartZone1;
        protected Modules.Commun.Controls.Modules_Commun_Controls_ReferenceList ReferenceList1;
        protected WebPartZone WebPartZone2;
        protected Modules.Commun.Controls.Modules_Commun_Controls_ReferenceDetail ReferenceDetail1;
        protected WebPartZone WebPartZone3;
        protected AnthemExtensions.ProgressBar ProgressBar1;

        protected void Page_Load(object sender, EventArgs e)
        {
            // There is no IsPostBack check, so this is written on every request and replaces
            // whatever value another page left under the same key.
            Session["Numtraitement"] = Objects.Commun.Commun.REFERENCETREAT;

       }

        /// <summary>
        /// The empty body stops the base Page from throwing when a control that needs a server form
        /// is rendered outside one.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {

        }
    }
}
