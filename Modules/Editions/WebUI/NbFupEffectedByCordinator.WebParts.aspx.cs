/*
 * Assembles a web parts page in code from a WebPartManager with one static connection and two
 * zones whose templates load an edition header control and a report control. The header is the
 * connection's provider and the report control its consumer, so the IDs assigned in the build
 * methods must match the IDs named in the connection. Each zone calls its build method when it
 * instantiates its template, and that call fills the matching field.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_NbFupEffectedByCordinator : System.Web.UI.Page
    {
        protected WebPartManager WebPartManager1;
        protected WebPartConnection Wpc1;
        protected WebPartZone WebPartZone1;
        protected WebPartZone WebPartZone2;
        protected UserControl EditionHeader1;
        protected UserControl NbFupEffectedByCordinator1;

        protected override void OnPreInit(EventArgs e)
        {
            MasterPageFile = "~/Masters/Editions/SingleColumn.master";
            Title = "Untitled Page";
            base.OnPreInit(e);
        }

        protected override void OnInit(EventArgs e)
        {
            // Cph1 must exist in the SingleColumn master, or content is null and the first Add
            // throws.
            Control content = Master.FindControl("Cph1");

            WebPartManager1 = new WebPartManager();
            WebPartManager1.TemplateControl = this;
            WebPartManager1.ID = "WebPartManager1";
            Wpc1 = new WebPartConnection();
            Wpc1.ID = "Wpc1";
            Wpc1.ConsumerID = "NbFupEffectedByCordinator1";
            Wpc1.ProviderID = "EditionHeader1";
            // The manager goes into the placeholder ahead of both zones, which depend on finding
            // it.
            WebPartManager1.StaticConnections.Add(Wpc1);
            content.Controls.Add(WebPartManager1);

            WebPartZone1 = new WebPartZone();
            WebPartZone1.TemplateControl = this;
            WebPartZone1.ApplyStyleSheetSkin(this);
            WebPartZone1.ZoneTemplate = new CompiledTemplateBuilder(BuildHeaderZone);
            WebPartZone1.ID = "WebPartZone1";
            content.Controls.Add(WebPartZone1);

            WebPartZone2 = new WebPartZone();
            WebPartZone2.TemplateControl = this;
            WebPartZone2.ApplyStyleSheetSkin(this);
            WebPartZone2.ZoneTemplate = new CompiledTemplateBuilder(BuildReportZone);
            WebPartZone2.ID = "WebPartZone2";
            content.Controls.Add(WebPartZone2);

            base.OnInit(e);
        }

        /// <summary>
        /// Runs when WebPartZone1 instantiates its template rather than during OnInit itself, so
        /// EditionHeader1 stays null until then.
        /// </summary>
        private void BuildHeaderZone(Control container)
        {
            EditionHeader1 = (UserControl)LoadControl("~/Modules/Editions/Controls/EditionHeader.ascx");
            EditionHeader1.ID = "EditionHeader1";
            container.Controls.Add(EditionHeader1);
        }

        private void BuildReportZone(Control container)
        {
            NbFupEffectedByCordinator1 = (UserControl)LoadControl("~/Modules/Editions/Controls/NbFupEffectedByCordinator.ascx");
            NbFupEffectedByCordinator1.ID = "NbFupEffectedByCordinator1";
            container.Controls.Add(NbFupEffectedByCordinator1);
        }
    }
}
