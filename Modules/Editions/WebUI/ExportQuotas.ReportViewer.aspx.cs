/*
 * Builds a report page at runtime by placing a fixed 1020 by 700 pixel panel into the master
 * page's content placeholder, with a CrystalReportViewer inside it that hides the group tree and
 * logo.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.SqlClient;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Web;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_ExportQuotas : System.Web.UI.Page
    {
        protected Panel Panel1;
        protected CrystalReportViewer CrystalReportViewer1;

        /// <summary>
        /// The master page is set here because ASP.NET only accepts a MasterPageFile change during
        /// PreInit, and OnInit relies on Master being resolved.
        /// </summary>
        protected override void OnPreInit(EventArgs e)
        {
            MasterPageFile = "~/Masters/Commun/EmptyMaster.master";
            base.OnPreInit(e);
        }

        protected override void OnInit(EventArgs e)
        {
            // If the master has no control named ContentPlaceHolder1, content is null and the Add
            // at the end of this method throws.
            Control content = Master.FindControl("ContentPlaceHolder1");

            Panel1 = new Panel();
            Panel1.TemplateControl = this;
            Panel1.ApplyStyleSheetSkin(this);
            Panel1.ID = "Panel1";
            Panel1.Height = Unit.Pixel(700);
            Panel1.Width = Unit.Pixel(1020);
            Panel1.ScrollBars = ScrollBars.None;
            Panel1.HorizontalAlign = HorizontalAlign.Center;

            CrystalReportViewer1 = new CrystalReportViewer();
            CrystalReportViewer1.ApplyStyleSheetSkin(this);
            CrystalReportViewer1.ID = "CrystalReportViewer1";
            // The viewer is sized to match the panel exactly, and SeparatePages shows the report
            // one page at a time rather than as one continuous page.
            CrystalReportViewer1.BestFitPage = false;
            CrystalReportViewer1.EnableTheming = true;
            CrystalReportViewer1.HasCrystalLogo = false;
            CrystalReportViewer1.Width = Unit.Pixel(1020);
            CrystalReportViewer1.Height = Unit.Pixel(700);
            CrystalReportViewer1.DisplayGroupTree = false;
            CrystalReportViewer1.SeparatePages = true;
            Panel1.Controls.Add(CrystalReportViewer1);

            content.Controls.Add(Panel1);

            base.OnInit(e);
        }
    }
}
