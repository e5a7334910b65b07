/*
 * ASP.NET page code-behind that hosts the ReferenceNew1 user control in a web-part zone. Its only
 * logic sets a localized page title.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Resources;

namespace Modules.Commun.WebUI
{
    using Messages = Resources.Messages;
    public partial class Modules_Commun_WebUI_ReferenceNew : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected Modules.Commun.Controls.Modules_Commun_Controls_ReferenceNew ReferenceNew1;
        protected WebPartZone WebPartZone1;
        protected Panel PnlParameterNew;
        protected HtmlForm form1;

        protected void Page_Load(object sender, EventArgs e)
        {
             // Runs on each load, postbacks included, so the title follows the Messages resource
             // for the request's UI culture.
             Page.Title = Messages.PageTitle_LblAddReference;
        }
       
    }

}
