/*
 * Builds the Projects page's control tree at runtime from static builder methods. The constructor
 * loads two shared static values, a string resource and a wrapped list of file dependencies, once
 * per AppDomain. FrameworkInitialize then points each instance at them and builds its tree. The
 * tree uses DoubleColumn.master and registers one content template per placeholder. Each template
 * creates a WebPartZone whose own zone template creates one user control. The first content also
 * creates the WebPartManager, whose single static connection names the two user controls by the
 * same ID strings their builders assign.
 */
namespace ASP {
    using System.Data.Common;
    using System.Diagnostics;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Xml.XPath;
    using System.Xml.Xsl;
    using Modules.Projects.WebUI;
    
    
    /// <summary>
    /// Page handler for Projects.aspx. Through the DoubleColumn master page it fills Cph1 with the
    /// project list and Cph2 with the project detail, linked by a static web part connection.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_projects_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_Projects, System.Web.IHttpHandler {
        
        /// <summary>
        /// Tells new instances whether the shared static values below have been loaded; while it is
        /// false, each new instance loads them again.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Loaded by the first instance's constructor and handed to every instance in
        /// FrameworkInitialize at offset 0, so construction must come before tree building.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Built once from the twelve paths and attached to every instance in FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_projects_aspx() {
            string[] dependencies;
            // Set on every instance, not only the first, so each handler knows which .aspx it
            // serves.
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/Projects.aspx";
            // The flag is written at the end of this block, so an exception while reading the
            // resource or the dependencies leaves it false and a later instance tries again.
            if ((modules_projects_webui_projects_aspx.@__initialized == false)) {
                modules_projects_webui_projects_aspx.@__stringResource = this.ReadStringResource();
                // The array size must equal the twelve entries below. The order of the entries
                // does not matter to the dependency check.
                dependencies = new string[12];
                dependencies[0] = "~/Modules/Projects/Controls/ProjectList.ascx";
                dependencies[1] = "~/Masters/Projects/Controls/Footer.ascx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/ProjectList.ascx.cs";
                dependencies[3] = "~/Masters/Projects/Controls/Header.ascx.cs";
                dependencies[4] = "~/Modules/Projects/WebUI/Projects.aspx.cs";
                dependencies[5] = "~/Masters/Projects/Controls/Footer.ascx";
                dependencies[6] = "~/Modules/Projects/Controls/ProjectDetail.ascx";
                dependencies[7] = "~/Masters/Projects/Controls/Header.ascx";
                dependencies[8] = "~/Modules/Projects/Controls/ProjectDetail.ascx.cs";
                dependencies[9] = "~/Masters/Projects/DoubleColumn.master";
                dependencies[10] = "~/Masters/Projects/DoubleColumn.master.cs";
                dependencies[11] = "~/Modules/Projects/WebUI/Projects.aspx";
                // Markup and code files of the page, the master, its header and footer, and both
                // user controls are listed, so an edit to any of them invalidates the compiled
                // page.
                modules_projects_webui_projects_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                modules_projects_webui_projects_aspx.@__initialized = true;
            }
            // The timeout is set on every construction in the same way as on the other pages, and
            // it affects the shared server context.
            this.Server.ScriptTimeout = 30000000;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartConnection @__BuildControlWpc1() {
            System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartConnection();
            this.Wpc1 = @__ctrl;
            @__ctrl.ID = "Wpc1";
            @__ctrl.ConsumerID = "ProjectDetail1";
            @__ctrl.ProviderID = "ProjectList1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.WebParts.WebPartConnectionCollection @__ctrl) {
            System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl1 = this.@__BuildControlWpc1();
            @__ctrl.Add(@__ctrl1);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartManager @__BuildControlWebPartManager1() {
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WebPartManager1 = @__ctrl;
            // The manager's TemplateControl is set to this page, not the master, so that
            // connection IDs are resolved against controls declared in this page's content.
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "WebPartManager1";
            // Static connections are added here, although the web parts they name only appear
            // later in the zone templates. The manager resolves connections after the zones have
            // been created.
            this.@__BuildControl__control2(@__ctrl.StaticConnections);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_projectlist_ascx @__BuildControlProjectList1() {
            global::ASP.modules_projects_controls_projectlist_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_projectlist_ascx();
            this.ProjectList1 = @__ctrl;
            ((System.Web.UI.UserControl)(@__ctrl)).InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectList1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::ASP.modules_projects_controls_projectlist_ascx @__ctrl1 = this.@__BuildControlProjectList1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent1(System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1 = this.@__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2 = this.@__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_projectdetail_ascx @__BuildControlProjectDetail1() {
            global::ASP.modules_projects_controls_projectdetail_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_projectdetail_ascx();
            this.ProjectDetail1 = @__ctrl;
            ((System.Web.UI.UserControl)(@__ctrl)).InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectDetail1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::ASP.modules_projects_controls_projectdetail_ascx @__ctrl1 = this.@__BuildControlProjectDetail1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone2() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone2 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control4));
            @__ctrl.ID = "WebPartZone2";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent2(System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl1 = this.@__BuildControlWebPartZone2();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_webui_projects_aspx @__ctrl) {
            @__ctrl.MasterPageFile = "~/Masters/Projects/DoubleColumn.master";
            @__ctrl.Title = "Untitled Page";
            this.InitializeCulture();
            this.AddContentTemplate("Cph1", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlContent1)));
            this.AddContentTemplate("Cph2", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlContent2)));
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Runs in this order: base setup, point this instance at the static string resource,
            // build the tree, and attach the static dependency list. The two static values are
            // filled by the constructor, which runs first.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(modules_projects_webui_projects_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(modules_projects_webui_projects_aspx.@__fileDependencies);
        }
        
        /// <summary>
        /// Returns a constant, so every instance of this class reports the same hash.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Type hash used to validate view state for this page class.
            return 839872084;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
