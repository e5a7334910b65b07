/*
 * ASP.NET Web Forms code-behind with no logic; its protected fields give typed access to controls
 * declared in the page markup.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Modules.Projects.BLL;

namespace Modules.Projects.WebUI
{
    public class Modules_Projects_WebUI_ProjectHelperManagement : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        /// <summary>
        /// Typed as the user control's own class rather than a base control type.
        /// </summary>
        protected ASP.modules_projects_controls_projecthelpermanagement_ascx ProjectHelperManagement1;
        protected WebPartZone WebPartZone1;
        protected Panel Pnl;
        protected HtmlForm form1;
    }
}
