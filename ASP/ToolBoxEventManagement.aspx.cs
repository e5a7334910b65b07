/*
 * Builds the ToolBoxEventManagement page's control tree in code, and marks the page as needing
 * session state. The layout is an XHTML head, a literal taken from the string resource, and a form
 * holding the PnlParameterEdit panel. That panel contains a WebPartManager and a zone whose
 * template creates the ToolBoxEventManagement user control. FrameworkInitialize sets the resource
 * pointer, builds the tree and then adds file dependencies, in that order. The resource and
 * dependency list are static, loaded by the first instance and reused afterwards.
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
    public class modules_projects_webui_toolboxeventmanagement_aspx : Modules_Projects_WebUI_ToolBoxEventManagement, IHttpHandler, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Inline CSS placing the panel absolutely at the top-left corner with z-index 100.
        /// </summary>
        private const string PanelStyle = "z-index: 100; left: 0px;position: absolute; top: 0px";

        /// <summary>
        /// Guards the one-time load of the resource and dependency list into the statics that
        /// follow.
        /// </summary>
        private static bool initialized;
        private static object stringResource;
        private static object fileDependencies;

        public modules_projects_webui_toolboxeventmanagement_aspx()
        {
            AppRelativeVirtualPath = "~/Modules/Projects/WebUI/ToolBoxEventManagement.aspx";
            if (!initialized)
            {
                // This must be loaded before FrameworkInitialize passes it to
                // SetStringResourcePointer.
                stringResource = ReadStringResource();
                // Changes to the page, its code file, the hosted user control or that control's
                // code file count as dependencies.
                fileDependencies = GetWrappedFileDependencies(new[]
                {
                    "~/Modules/Projects/WebUI/ToolBoxEventManagement.aspx",
                    "~/Modules/Projects/WebUI/ToolBoxEventManagement.aspx.cs",
                    "~/Modules/Projects/Controls/ToolBoxEventManagement.ascx",
                    "~/Modules/Projects/Controls/ToolBoxEventManagement.ascx.cs"
                });
                initialized = true;
            }
            // A timeout of 30,000,000 seconds, roughly 347 days, applied on every construction.
            Server.ScriptTimeout = 30000000;
        }

        /// <summary>
        /// Adds child to parent through the parser interface, so order of calls equals order of
        /// output.
        /// </summary>
        private static void Add(Control parent, object child)
        {
            ((IParserAccessor)parent).AddParsedSubObject(child);
        }

        private HtmlHead BuildHead()
        {
            // Also assigned to the inherited Head1 field. The relative script path resolves to
            // ~/Scripts from this page's folder.
            HtmlHead head = new HtmlHead("head");
            Head1 = head;
            head.ID = "Head1";
            Add(head, new HtmlTitle());
            Add(head, new LiteralControl("\r\n    <script language=\"javascript\" src=\"../../../Scripts/FormatControl.js\"></script>\r\n"));
            return head;
        }

        private void BuildZoneContent(Control container)
        {
            // Runs only when the zone instantiates its template. Until then the
            // ToolBoxEventManagement1 field is null.
            modules_projects_controls_toolboxeventmanagement_ascx editor = new modules_projects_controls_toolboxeventmanagement_ascx();
            ToolBoxEventManagement1 = editor;
            // The control is initialised against the page before its ID is set and before it is
            // added to the container.
            editor.InitializeAsUserControl(Page);
            editor.ID = "ToolBoxEventManagement1";

            Add(container, new LiteralControl("\r\n            "));
            Add(container, editor);
            Add(container, new LiteralControl("\r\n\r\n        "));
        }

        private Panel BuildPanel()
        {
            // The manager goes into the panel ahead of the zone.
            WebPartManager manager = new WebPartManager();
            WebPartManager1 = manager;
            manager.ID = "WebPartManager1";

            WebPartZone zone = new WebPartZone();
            WebPartZone1 = zone;
            // Skinning precedes the template and ID assignments, so explicit settings override
            // theme values.
            zone.ApplyStyleSheetSkin(this);
            // The zone calls BuildZoneContent later, when it creates its content.
            zone.ZoneTemplate = new CompiledTemplateBuilder(BuildZoneContent);
            zone.ID = "WebPartZone1";

            Panel panel = new Panel();
            // The panel is stored in PnlParameterEdit, a different field and ID from the other
            // page's panel.
            PnlParameterEdit = panel;
            panel.ApplyStyleSheetSkin(this);
            panel.ID = "PnlParameterEdit";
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
            // The server form is stored in form1 and wraps the panel in a div.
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
            // Culture is initialised before the tree is built.
            InitializeCulture();
            Add(this, new LiteralControl("\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            Add(this, BuildHead());
            // Inserts 669 characters from offset 48705 of the string resource, flagged as ASCII
            // only.
            Add(this, CreateResourceBasedLiteralControl(48705, 669, true));
            Add(this, BuildForm());
            // This closing literal ends with an extra line break.
            Add(this, new LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            // Set before BuildControlTree, because the resource-based literal depends on it.
            SetStringResourcePointer(stringResource, 0);
            BuildControlTree();
            // Registers the files from the constructor as page dependencies.
            AddWrappedFileDependencies(fileDependencies);
        }

        public override int GetTypeHashCode()
        {
            // A constant type identifier for this page, distinct from the other pages' values.
            return 1756431729;
        }

        public override void ProcessRequest(HttpContext context)
        {
            // Passes the request straight to the base page.
            base.ProcessRequest(context);
        }
    }
}
