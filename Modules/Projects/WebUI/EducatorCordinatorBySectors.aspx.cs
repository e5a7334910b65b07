/*
 * Code-behind for a page holding one educator-coordinator control in a single web-part zone, with
 * an edit panel and form. It adds no behaviour of its own.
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
    public class Modules_Projects_WebUI_EducatorCordinatorBySectors : System.Web.UI.Page
    {
        protected HtmlHead Head1;
        protected WebPartManager WebPartManager1;
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_EducatorCordinatorBySectors EducatorCordinatorBySectors1;
        protected WebPartZone WebPartZone1;
        protected Panel PnlParameterEdit;
        protected HtmlForm form1;

        /// <summary>
        /// Nothing is set on load; unlike sibling pages, no title or session value is assigned
        /// here.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
