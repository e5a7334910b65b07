/*
 * Builds the WorkPlaces page on the DoubleColumn master page. Content placeholder Cph1 gets a
 * WebPartManager and a zone holding the WorkPlaceList user control; Cph2 gets a zone holding the
 * WorkPlaceDetail user control. A static connection on the manager links the list, as provider, to
 * the detail, as consumer, matched purely by the two controls' IDs. BuildControlTree only sets the
 * master page, title and culture and registers the two content templates; the columns themselves
 * are built when those templates are instantiated. The page requires session state, and its
 * resource and dependency statics are loaded once by the first instance.
 */
namespace ASP
{
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls.WebParts;
    using Modules.Projects.WebUI;

    [System.Runtime.CompilerServices.CompilerGlobalScope]
    public class modules_projects_webui_workplaces_aspx : Modules_Projects_WebUI_WorkPlaces, System.Web.SessionState.IRequiresSessionState, IHttpHandler
    {
        /// <summary>
        /// Lets only the first instance load the string resource and dependency list. Later
        /// instances reuse them.
        /// </summary>
        private static bool initialized;
        private static object stringResource;
        private static object fileDependencies;

        public modules_projects_webui_workplaces_aspx()
        {
            AppRelativeVirtualPath = "~/Modules/Projects/WebUI/WorkPlaces.aspx";
            if (!initialized)
            {
                stringResource = ReadStringResource();
                // Covers the page, the master page and the header and footer controls under its
                // folder, plus both hosted user controls, each with its code file.
                fileDependencies = GetWrappedFileDependencies(new[]
                {
                    "~/Masters/Parameters/Controls/Header.ascx",
                    "~/Modules/Projects/WebUI/WorkPlaces.aspx",
                    "~/Masters/Parameters/Controls/Footer.ascx",
                    "~/Masters/Parameters/DoubleColumn.master.cs",
                    "~/Masters/Parameters/Controls/Header.ascx.cs",
                    "~/Modules/Projects/Controls/WorkPlaceList.ascx.cs",
                    "~/Masters/Parameters/Controls/Footer.ascx.cs",
                    "~/Modules/Projects/Controls/WorkPlaceList.ascx",
                    "~/Masters/Parameters/DoubleColumn.master",
                    "~/Modules/Projects/Controls/WorkPlaceDetail.ascx",
                    "~/Modules/Projects/WebUI/WorkPlaces.aspx.cs",
                    "~/Modules/Projects/Controls/WorkPlaceDetail.ascx.cs"
                });
                initialized = true;
            }
            // 30,000,000 seconds, about 347 days, set on every construction.
            Server.ScriptTimeout = 30000000;
        }

        /// <summary>
        /// Adds a child in parser order, so each column's literals and controls keep their
        /// sequence.
        /// </summary>
        private static void Add(Control parent, object child)
        {
            ((IParserAccessor)parent).AddParsedSubObject(child);
        }

        private WebPartManager BuildManager()
        {
            // ConsumerID and ProviderID must equal the IDs set in BuildDetailZoneContent and
            // BuildListZoneContent. Renaming either control without updating these breaks the
            // connection.
            WebPartConnection connection = new WebPartConnection();
            ConnexionStatic1 = connection;
            connection.ID = "ConnexionStatic1";
            connection.ConsumerID = "WorkPlaceDetail1";
            connection.ProviderID = "WorkPlaceList1";

            WebPartManager manager = new WebPartManager();
            WebPartManager1 = manager;
            // The manager is tied to this page as its template control, as BuildZone does for each
            // zone, since both are created inside content templates.
            manager.TemplateControl = this;
            manager.ID = "WebPartManager1";
            // The connection is declared statically, so it is registered whenever the manager is
            // built.
            manager.StaticConnections.Add(connection);
            return manager;
        }

        private void BuildListZoneContent(Control container)
        {
            // Runs when WebPartZone1 creates its content. Its ID makes it the connection's
            // provider.
            modules_projects_controls_workplacelist_ascx list = new modules_projects_controls_workplacelist_ascx();
            WorkPlaceList1 = list;
            list.InitializeAsUserControl(Page);
            list.ID = "WorkPlaceList1";

            Add(container, new LiteralControl("\r\n            "));
            Add(container, list);
            Add(container, new LiteralControl("\r\n        "));
        }

        private void BuildDetailZoneContent(Control container)
        {
            // Runs when WebPartZone2 creates its content. Its ID makes it the connection's
            // consumer.
            modules_projects_controls_workplacedetail_ascx detail = new modules_projects_controls_workplacedetail_ascx();
            WorkPlaceDetail1 = detail;
            detail.InitializeAsUserControl(Page);
            detail.ID = "WorkPlaceDetail1";

            Add(container, new LiteralControl("\r\n            "));
            Add(container, detail);
            Add(container, new LiteralControl("\r\n        "));
        }

        /// <summary>
        /// Shared by both columns. content is the delegate the zone calls later, so no user control
        /// is created here.
        /// </summary>
        private WebPartZone BuildZone(string id, BuildTemplateMethod content)
        {
            WebPartZone zone = new WebPartZone();
            // The template control is set before the skin and template, then the ID last, matching
            // the order used for the other pages' zones.
            zone.TemplateControl = this;
            zone.ApplyStyleSheetSkin(this);
            zone.ZoneTemplate = new CompiledTemplateBuilder(content);
            zone.ID = id;
            return zone;
        }

        private void BuildFirstColumn(Control container)
        {
            Add(container, new LiteralControl("\r\n    "));
            // The manager is placed in Cph1 ahead of WebPartZone1.
            Add(container, BuildManager());
            Add(container, new LiteralControl("\r\n    "));
            // The field is assigned before the zone is added, so it is set whenever the zone is in
            // the tree.
            WebPartZone1 = BuildZone("WebPartZone1", BuildListZoneContent);
            Add(container, WebPartZone1);
            Add(container, new LiteralControl("\r\n"));
        }

        private void BuildSecondColumn(Control container)
        {
            Add(container, new LiteralControl("\r\n    "));
            // Cph2 holds only this zone. The detail control inside it receives data through the
            // connection.
            WebPartZone2 = BuildZone("WebPartZone2", BuildDetailZoneContent);
            Add(container, WebPartZone2);
            Add(container, new LiteralControl("\r\n"));
        }

        private void BuildControlTree()
        {
            // The master page file and title are set here, before the content templates are
            // registered.
            MasterPageFile = "~/Masters/Parameters/DoubleColumn.master";
            Title = "Untitled Page";
            InitializeCulture();
            // Cph1 and Cph2 must match content placeholder IDs in DoubleColumn.master. The builder
            // methods run later, when the templates are instantiated.
            AddContentTemplate("Cph1", new CompiledTemplateBuilder(BuildFirstColumn));
            AddContentTemplate("Cph2", new CompiledTemplateBuilder(BuildSecondColumn));
            Add(this, new LiteralControl("\r\n"));
            Add(this, new LiteralControl("\r\n\r\n"));
        }

        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            // Set before BuildControlTree for consistency, though this page's own tree adds no
            // resource-based literal.
            SetStringResourcePointer(stringResource, 0);
            BuildControlTree();
            // Registers the dependency list loaded in the constructor.
            AddWrappedFileDependencies(fileDependencies);
        }

        public override int GetTypeHashCode()
        {
            // A fixed value identifying this page type.
            return 1098875884;
        }

        public override void ProcessRequest(HttpContext context)
        {
            // Hands the request to the base page unchanged.
            base.ProcessRequest(context);
        }
    }
}
