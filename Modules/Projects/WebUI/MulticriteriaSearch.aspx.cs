/*
 * Code-behind for a page placing one multicriteria search control in a web-part zone, with a panel
 * and form. The page itself adds no logic.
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
    public class Modules_Projects_WebUI_MulticriteriaSearch : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected ASP.modules_projects_controls_multicriteriasearch_ascx MulticriteriaSearch1;
        protected WebPartZone WebPartZone1;
        protected Panel Pnl;
        protected HtmlForm form1;

        /// <summary>
        /// Empty handler: no title is set here, so any title must come from the markup.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
