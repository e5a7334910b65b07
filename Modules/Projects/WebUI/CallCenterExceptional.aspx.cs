/*
 * Code-behind for a web-parts page hosting a project header, an exceptional-management control and
 * a data-visibility control in three zones with two static connections. Each load stores the
 * exceptional call-center treatment code in session state.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    public class Modules_Projects_WebUI_CallCenterExceptional : System.Web.UI.Page
    {
        protected WebPartConnection ConnexionStatic1;
        protected WebPartConnection ConnexionStatic2;
        protected WebPartManager WebPartManager1;
        protected Modules.Projects.Controls.Modules_Projects_Controls_ProjectHeader ProjectHeader1;
        protected WebPartZone WebPartZone1;
        protected ASP.modules_projects_controls_callcenterexceptionalmanagement_ascx CallCenterExceptionalManagement1;
        protected WebPartZone WebPartZone2;
        protected ASP.modules_projects_controls_datavisibility_ascx DataVisibility1;
        protected WebPartZone WebPartZone3;

        protected void Page_Load(object sender, EventArgs e)
        {
            // Overwrites the same session key the standard call-center page uses, so the page
            // loaded last decides which treatment code later requests read.
            Session["Numtraitement"] =  Objects.Commun.Commun.CALLCENTEREXCEPTIONALTREAT;
        }

        /// <summary>
        /// Empty so the base check, which throws for controls rendered outside a server form, never
        /// runs.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
            //do nothing
        }
    }
}
