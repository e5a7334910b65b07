/*
 * On every load, shows the parameter panel and then calls IsUserConnected with this page's file
 * name.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_EducatorCordinatorBySectors : PageBase
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            string emailpage = "EducatorCordinatorBySectors.aspx";
            // Set before the check, so the panel shows whatever IsUserConnected returns.
            PnlParameterEdit.Visible = true;
            if (IsUserConnected(emailpage))
            {
                 
            }
        }
        
    }
}
