/*
 * Builds the ProjectActors page at run time. The constructor records the page's virtual path and,
 * once per class, loads a shared string resource and the list of files the page depends on.
 * FrameworkInitialize then points the page at that resource, assembles the control tree and
 * registers those dependencies. The tree puts a head and a form under the page, a positioned panel
 * inside the form, and a web part manager followed by one zone inside the panel; the zone's
 * template creates the ProjectActor1 user control. Each builder stores its control in the matching
 * field inherited from Modules_Projects_WebUI_ProjectActors, so that class can reach the controls.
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
    /// Inherits the ProjectActors code-behind page, so the fields it declares are the ones the
    /// builder methods below assign.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_projectactors_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_ProjectActors, System.Web.IHttpHandler {
        
        /// <summary>
        /// Becomes true once the first instance has filled the two static fields below. Later
        /// instances skip that work and reuse the cached values.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// String resource read once per class. FrameworkInitialize hands it to each instance
        /// before the tree is built, because the resource-based literal reads its text from it.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped list of four files: the page, its code file, the ProjectActor control and that
        /// control's code file. Every instance registers it in FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;
        
        /// <summary>
        /// Runs before FrameworkInitialize, so the static resource and the dependency list already
        /// exist when the tree is built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_projectactors_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/ProjectActors.aspx";
            if ((modules_projects_webui_projectactors_aspx.@__initialized == false)) {
                modules_projects_webui_projectactors_aspx.@__stringResource = this.ReadStringResource();
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/ProjectActors.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/ProjectActors.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/ProjectActor.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/ProjectActor.ascx.cs";
                modules_projects_webui_projectactors_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                modules_projects_webui_projectactors_aspx.@__initialized = true;
            }
            // Sets the script timeout, which the framework counts in seconds. It sits outside the
            // once-only block because it goes through the current request's server object, so
            // every instance sets it.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Creates the page title with the fixed text "Untitled Page". Only the head builder calls
        /// it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("Untitled Page"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the head element, records it in Head1 and nests the title inside it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl1 = this.@__BuildControl__control2();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the web part manager and records it in WebPartManager1. The manager has no
        /// children.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartManager @__BuildControlWebPartManager1() {
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WebPartManager1 = @__ctrl;
            @__ctrl.ID = "WebPartManager1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates a ProjectActor user control and stores it in ProjectActor1.
        /// InitializeAsUserControl builds the control's own tree and ties it to this page before
        /// the zone adds it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_projectactor_ascx @__BuildControlProjectActor1() {
            global::ASP.modules_projects_controls_projectactor_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_projectactor_ascx();
            this.ProjectActor1 = @__ctrl;
            ((System.Web.UI.UserControl)(@__ctrl)).InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectActor1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for WebPartZone1 that surrounds a newly built ProjectActor1 with
        /// whitespace literals. It runs only when the zone instantiates its template, not while the
        /// page tree is built, and each run replaces the control held in ProjectActor1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::ASP.modules_projects_controls_projectactor_ascx @__ctrl1 = this.@__BuildControlProjectActor1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            // Applies the current theme's stylesheet skin, if one is set, before the template and
            // ID are assigned.
            @__ctrl.ApplyStyleSheetSkin(this);
            // Wraps the template method in a builder, so the zone decides when the ProjectActor
            // control is created.
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the panel Pnl, absolutely positioned at the top-left corner with a raised
        /// z-index, and puts the web part manager and then the zone inside it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this);
            @__ctrl.ID = "Pnl";
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "z-index: 100; left: 0px;position: absolute; top: 0px");
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            // The manager is added ahead of the zone because a web part zone looks for the page's
            // WebPartManager when it initializes and fails if none comes before it.
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1 = this.@__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2 = this.@__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates form1 and wraps the panel in a div inside the form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   \r\n    <div>\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPnl();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Assembles the whole page in document order: the opening html markup, the head, a literal
        /// taken from the string resource, the form, and then the closing body and html tags.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_webui_projectactors_aspx @__ctrl) {
            // Sets the request's culture before anything is built, so any culture-dependent work
            // during the build already uses it.
            this.InitializeCulture();
            global::System.Web.UI.IParserAccessor @__parser;
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Takes a 669-long literal at offset 4125 of the string resource; the last argument
            // marks it as ASCII-only. This call needs SetStringResourcePointer to have run first.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(4125, 669, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        /// <summary>
        /// Order matters here. The base call runs first. The resource pointer is then set, so the
        /// tree builder can read literals from it, and the file dependencies are registered last.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(modules_projects_webui_projectactors_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(modules_projects_webui_projectactors_aspx.@__fileDependencies);
        }
        
        /// <summary>
        /// Returns a constant, the same for every instance, that the framework uses to identify
        /// this page type.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -1654032669;
        }
        
        /// <summary>
        /// Passes the request straight to the base Page processing, which runs the page life cycle.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
