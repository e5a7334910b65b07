/*
 * Builds the QuotasDetailsEdit page's server control tree in code: a head with a title and a
 * script reference, a block of markup from a shared string resource, then a form. The form holds
 * an absolutely positioned panel with a WebPartManager and one WebPartZone, and that zone's
 * template hosts the QuotasDetailsEdit user control. FrameworkInitialize drives the build: it
 * points the page at the string resource, runs BuildControlTree (which calls BuildHead and
 * BuildForm, and BuildForm calls BuildPanel), then registers file dependencies. The first
 * constructed instance loads static fields that every later instance reuses.
 */
namespace ASP
{
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Modules.Projects.WebUI;

    [System.Runtime.CompilerServices.CompilerGlobalScope]
    public class modules_projects_webui_quotasdetailsedit_aspx : Modules_Projects_WebUI_QuotasDetailsEdit, IHttpHandler
    {
        /// <summary>
        /// Inline CSS that pins the panel to the page's top-left corner at z-index 100. BuildPanel
        /// writes it verbatim as the Style attribute.
        /// </summary>
        private const string PanelStyle = "z-index: 100; left: 0px;position: absolute; top: 0px";

        /// <summary>
        /// Set once the two statics below are loaded, so later instances skip reloading them. All
        /// three live as long as the app domain.
        /// </summary>
        private static bool initialized;
        private static object stringResource;
        private static object fileDependencies;

        public modules_projects_webui_quotasdetailsedit_aspx()
        {
            AppRelativeVirtualPath = "~/Modules/Projects/WebUI/QuotasDetailsEdit.aspx";
            if (!initialized)
            {
                // Text that CreateResourceBasedLiteralControl reads later. It must be loaded
                // before FrameworkInitialize points the page at it.
                stringResource = ReadStringResource();
                // Lists the page and the user control it hosts, each with its code file, as the
                // files this page depends on.
                fileDependencies = GetWrappedFileDependencies(new[]
                {
                    "~/Modules/Projects/WebUI/QuotasDetailsEdit.aspx",
                    "~/Modules/Projects/WebUI/QuotasDetailsEdit.aspx.cs",
                    "~/Modules/Projects/Controls/QuotasDetailsEdit.ascx",
                    "~/Modules/Projects/Controls/QuotasDetailsEdit.ascx.cs"
                });
                initialized = true;
            }
            // ScriptTimeout is in seconds, so 30,000,000 is about 347 days. It is set on every
            // construction, not only the first.
            Server.ScriptTimeout = 30000000;
        }

        /// <summary>
        /// Appends a child as the page parser would, so literals and controls end up under parent
        /// in document order.
        /// </summary>
        private static void Add(Control parent, object child)
        {
            ((IParserAccessor)parent).AddParsedSubObject(child);
        }

        private HtmlHead BuildHead()
        {
            // The head is also stored in the inherited Head1 field. The script path climbs three
            // folders from ~/Modules/Projects/WebUI to reach ~/Scripts.
            HtmlHead head = new HtmlHead("head");
            Head1 = head;
            head.ID = "Head1";
            Add(head, new HtmlTitle());
            Add(head, new LiteralControl("\r\n     <script language=\"javascript\" src=\"../../../Scripts/FormatControl.js\"></script>\r\n"));
            return head;
        }

        private void BuildZoneContent(Control container)
        {
            // Runs only when the zone instantiates its template, so QuotasDetailsEdit1 stays null
            // until then.
            modules_projects_controls_quotasdetailsedit_ascx editor = new modules_projects_controls_quotasdetailsedit_ascx();
            QuotasDetailsEdit1 = editor;
            // The control is initialised against the page before it is added, so it can build its
            // own children.
            editor.InitializeAsUserControl(Page);
            editor.ID = "QuotasDetailsEdit1";

            Add(container, new LiteralControl("\r\n            "));
            Add(container, editor);
            Add(container, new LiteralControl("\r\n        "));
        }

        private Panel BuildPanel()
        {
            // The manager is added to the panel before the zone, which keeps it ahead of the zone
            // in the control tree.
            WebPartManager manager = new WebPartManager();
            WebPartManager1 = manager;
            manager.ID = "WebPartManager1";

            WebPartZone zone = new WebPartZone();
            WebPartZone1 = zone;
            // The skin is applied before the template and ID are assigned, so those explicit
            // values win over the style sheet theme.
            zone.ApplyStyleSheetSkin(this);
            // The template holds a delegate rather than controls. The zone calls BuildZoneContent
            // with its own container when it creates its content.
            zone.ZoneTemplate = new CompiledTemplateBuilder(BuildZoneContent);
            zone.ID = "WebPartZone1";

            Panel panel = new Panel();
            Pnl = panel;
            panel.ApplyStyleSheetSkin(this);
            panel.ID = "Pnl";
            panel.Attributes["Style"] = PanelStyle;
            Add(panel, new LiteralControl("\r\n    "));
            Add(panel, manager);
            Add(panel, new LiteralControl("\r\n        "));
            Add(panel, zone);
            Add(panel, new LiteralControl("\r\n        "));
            return panel;
        }

        private HtmlForm BuildForm()
        {
            // Wraps the panel in a div inside the server form. The form is also stored in form1.
            HtmlForm form = new HtmlForm();
            form1 = form;
            form.ID = "form1";
            Add(form, new LiteralControl("\r\n   \r\n    <div>\r\n    "));
            Add(form, BuildPanel());
            Add(form, new LiteralControl("\r\n    </div>\r\n    "));
            return form;
        }

        private void BuildControlTree()
        {
            // Culture is set before any control is created, so the controls built below see it.
            InitializeCulture();
            Add(this, new LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            Add(this, BuildHead());
            // Takes 669 characters starting at offset 1333 of the string resource; true marks that
            // text as ASCII only.
            Add(this, CreateResourceBasedLiteralControl(1333, 669, true));
            Add(this, BuildForm());
            Add(this, new LiteralControl("\r\n</body>\r\n</html>"));
        }

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            // This must run before BuildControlTree, because the resource-based literal built
            // there reads through this pointer.
            SetStringResourcePointer(stringResource, 0);
            BuildControlTree();
            // Registers the files listed in the constructor as dependencies of this page.
            AddWrappedFileDependencies(fileDependencies);
        }

        public override int GetTypeHashCode()
        {
            // A fixed value that identifies this page type.
            return -1728366941;
        }

        public override void ProcessRequest(HttpContext context)
        {
            // Only delegates to the base page's request handling.
            base.ProcessRequest(context);
        }
    }
}
