/*
 * Builds, entirely in code, a page that shows the inclusion report beneath the edition header.
 * OnPreInit picks the master page, then OnInit adds a WebPartManager whose static connection links
 * EditionHeader1 as provider to NbInclusionPatient1 as consumer, followed by two WebPartZones.
 * Each zone's template delegate loads one user control and gives it the ID the connection expects,
 * so renaming either ID breaks the link.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Editions.WebUI
{
    public partial class Modules_Editions_WebUI_NbInclusionPatient : System.Web.UI.Page
    {
        protected WebPartManager WebPartManager1;
        protected WebPartConnection Wpc1;
        protected WebPartZone WebPartZone1;
        protected WebPartZone WebPartZone2;
        protected UserControl EditionHeader1;
        protected UserControl NbInclusionPatient1;

        protected override void OnPreInit(EventArgs e)
        {
            MasterPageFile = "~/Masters/Editions/SingleColumn.master";
            Title = "Untitled Page";
            base.OnPreInit(e);
        }

        /// <summary>
        /// Depends on OnPreInit having set the master, and a null result from FindControl makes the
        /// Add calls below throw.
        /// </summary>
        protected override void OnInit(EventArgs e)
        {
            Control content = Master.FindControl("Cph1");

            WebPartManager1 = new WebPartManager();
            WebPartManager1.TemplateControl = this;
            WebPartManager1.ID = "WebPartManager1";
            // Connection ends are matched by control ID string, so these two values must equal the
            // IDs assigned in BuildReportZone and BuildHeaderZone.
            Wpc1 = new WebPartConnection();
            Wpc1.ID = "Wpc1";
            Wpc1.ConsumerID = "NbInclusionPatient1";
            Wpc1.ProviderID = "EditionHeader1";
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

        private void BuildHeaderZone(Control container)
        {
            EditionHeader1 = (UserControl)LoadControl("~/Modules/Editions/Controls/EditionHeader.ascx");
            EditionHeader1.ID = "EditionHeader1";
            container.Controls.Add(EditionHeader1);
        }

        /// <summary>
        /// Called by WebPartZone2 when it instantiates its template, which is when LoadControl
        /// loads the .ascx and the field is first set.
        /// </summary>
        private void BuildReportZone(Control container)
        {
            NbInclusionPatient1 = (UserControl)LoadControl("~/Modules/Editions/Controls/NbInclusionPatient.ascx");
            NbInclusionPatient1.ID = "NbInclusionPatient1";
            container.Controls.Add(NbInclusionPatient1);
        }
    }
}
