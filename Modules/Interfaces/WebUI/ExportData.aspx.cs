/*
 * ASP.NET code-behind for an export page; its load handler is empty, so no work runs here when the
 * page loads.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using CrystalDecisions.Web;

namespace Modules.Interfaces.WebUI
{
    public partial class Modules_Interfaces_WebUI_ExportData : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        }

        
    }
}
