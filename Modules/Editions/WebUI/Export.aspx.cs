/*
 * Builds a Crystal report with a new Edition object on each load and sets it as the source of the
 * page's report viewer. The Mode query-string parameter picks the fill sequence: without it, only
 * data and filters are filled; with it, FillSubData and FillSubFilters also run, each after its
 * main counterpart.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using CrystalDecisions.CrystalReports.Engine;
using System.Web.UI.WebControls.WebParts;
using System.Web.Security;
using Objects.Editions;
using Objects.Commun;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_Export : System.Web.UI.Page
    {
        #region Controls
        /// <summary>
        /// Receives the filled report as its source at the end of Page_Load.
        /// </summary>
        protected CrystalDecisions.Web.CrystalReportViewer CrystalReportViewer1;
        #endregion

        protected void Page_Load(object sender, EventArgs e)
        {
            string mode;
            mode = Request.QueryString["Mode"];
            // Only a missing parameter takes this branch; any value that is present, even an empty
            // one, takes the other branch.
            if (mode == null)
            {
                Edition objEdition = new Edition();
                ReportDocument rpt = objEdition.LoadReport();
                // Passes an empty string as a second argument, unlike the one-argument call in the
                // other branch.
                objEdition.FillData(rpt, "");
                objEdition.FillFilters(rpt);
                this.CrystalReportViewer1.ReportSource = rpt;
                return;
            }
            else
            {
                Edition objEdition = new Edition();
                ReportDocument rpt = objEdition.LoadReport();
                objEdition.FillData(rpt);
                objEdition.FillSubData(rpt);
                objEdition.FillFilters(rpt);
                objEdition.FillSubFilters(rpt);
                this.CrystalReportViewer1.ReportSource = rpt;
            }
        }
    }
}
