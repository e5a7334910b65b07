/*
 * Loads a Crystal Reports document that an earlier request stored in session under "QuotasHeader"
 * and shows it in the page's report viewer on each load.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Xml.Xsl;
using System.Xml.Serialization;
using System.Security.Cryptography;
using System.Web.Configuration;
using System.Data.SqlClient;
using CrystalDecisions.CrystalReports.Engine;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_ExportQuotas : System.Web.UI.Page
    {
        /// <summary>
        /// Runs on every request, postbacks included, so the viewer source is set again each time.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (Session["QuotasHeader"] != null)
            {
                    // The cast throws InvalidCastException if the session entry is not a
                    // ReportDocument.
                    CrystalReportViewer1.ReportSource = (ReportDocument)Session["QuotasHeader"];
            }
        } 
 
    }
}
