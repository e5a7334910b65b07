/*
 * Code-behind for a web-parts page hosting a header, a management control and a data-visibility
 * control in three zones, linked by two static connections. Each load stores the call-center
 * treatment code in session state.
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
    public class Modules_Projects_WebUI_CallCenter : System.Web.UI.Page
    {
        protected WebPartConnection ConnexionStatic1;
        protected WebPartConnection ConnexionStatic2;
        protected WebPartManager WebPartManager1;
        protected ASP.modules_projects_controls_callcenterheader_ascx CallCenterHeader1;
        protected WebPartZone WebPartZone1;
        protected ASP.modules_projects_controls_callcentermanagement_ascx CallCenterManagement1;
        protected WebPartZone WebPartZone2;
        protected ASP.modules_projects_controls_datavisibility_ascx DataVisibility1;
        protected WebPartZone WebPartZone3;

        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, so the session value reflects whichever
            // page of this kind loaded last in that session.
            Session["Numtraitement"] =  Objects.Commun.Commun.CALLCENTERTREAT;
        }

        /// <summary>
        /// Empty on purpose: the base method throws when a control renders outside a runat=server
        /// form, so this skips that check for every control.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
            //do nothing
        }
    }
}
