// Stand-in for CrystalDecisions.Web.CrystalReportViewer (Crystal Reports web viewer), with only
// the members the site uses: it renders the report document given as ReportSource (its texts,
// and its data as HTML tables) inside a div.
using System.Web.UI;
using System.Web.UI.WebControls;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Web
{
    public class CrystalReportViewer : WebControl
    {
        public CrystalReportViewer() : base(HtmlTextWriterTag.Div)
        {
        }

        /// <summary>The ReportDocument to show; not kept between requests.</summary>
        public object ReportSource { get; set; }

        // Display settings of the original viewer (toolbar, paging, group tree): kept, no effect here.
        public bool AutoDataBind
        {
            get { object o = ViewState["AutoDataBind"]; return o != null && (bool)o; }
            set { ViewState["AutoDataBind"] = value; }
        }

        public bool BestFitPage
        {
            get { object o = ViewState["BestFitPage"]; return o == null || (bool)o; }
            set { ViewState["BestFitPage"] = value; }
        }

        public bool DisplayGroupTree
        {
            get { object o = ViewState["DisplayGroupTree"]; return o == null || (bool)o; }
            set { ViewState["DisplayGroupTree"] = value; }
        }

        public bool HasCrystalLogo
        {
            get { object o = ViewState["HasCrystalLogo"]; return o == null || (bool)o; }
            set { ViewState["HasCrystalLogo"] = value; }
        }

        public bool SeparatePages
        {
            get { object o = ViewState["SeparatePages"]; return o == null || (bool)o; }
            set { ViewState["SeparatePages"] = value; }
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            base.AddAttributesToRender(writer);
            writer.AddStyleAttribute(HtmlTextWriterStyle.Overflow, "auto");
        }

        protected override void RenderContents(HtmlTextWriter writer)
        {
            ReportDocument report = ReportSource as ReportDocument;
            if (report != null)
            {
                writer.Write(ReportWriter.Html(report));
            }
        }
    }
}
