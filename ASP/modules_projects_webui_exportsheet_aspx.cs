/*
 * Builds the export sheet page's controls at runtime: a Crystal report viewer inside a fixed-size
 * panel, placed into the master page's ContentPlaceHolder1 region. The first instance fills three
 * statics (string resource, file dependency wrapper, init flag), and every later instance reuses
 * them. FrameworkInitialize sets the string resource pointer, runs __BuildControlTree and then
 * registers the dependencies. __BuildControlTree hands __BuildControlContent1 to the master as a
 * template. When that template runs, it calls __BuildControlPanel1, which calls
 * __BuildControlCrystalReportViewer1, and each builder stores its control in the code-behind field
 * before returning it.
 */
namespace ASP {
    using System.Web;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using CrystalDecisions.CrystalReports.Engine;
    using Objects.Commun;
    using Objects.Projects;
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_exportsheet_aspx : global::Modules.Projects.WebUI.Modules_Projects_WebUI_ExportSheet, global::System.Web.IHttpHandler {
        
        private static bool @__initialized;

        private static object @__stringResource;

        private static object @__fileDependencies;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_exportsheet_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/ExportSheet.aspx";
            // Only the first instance takes this branch, so the dependency list and string
            // resource are read once per type and shared by all later instances.
            if ((global::ASP.modules_projects_webui_exportsheet_aspx.@__initialized == false)) {
                global::ASP.modules_projects_webui_exportsheet_aspx.@__stringResource = this.ReadStringResource();
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/ExportSheet.aspx";
                dependencies[1] = "~/Masters/Commun/EmptyMaster.master";
                dependencies[2] = "~/Masters/Commun/EmptyMaster.master.cs";
                dependencies[3] = "~/Modules/Projects/WebUI/ExportSheet.aspx.cs";
                global::ASP.modules_projects_webui_exportsheet_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                global::ASP.modules_projects_webui_exportsheet_aspx.@__initialized = true;
            }
            // ScriptTimeout is in seconds, so 30000000 allows about 347 days per request; it sits
            // outside the one-time block, so every instance sets it.
            this.Server.ScriptTimeout = 30000000;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private CrystalDecisions.Web.CrystalReportViewer @__BuildControlCrystalReportViewer1() {
            CrystalDecisions.Web.CrystalReportViewer @__ctrl;
            @__ctrl = new CrystalDecisions.Web.CrystalReportViewer();
            // This assignment is what gives the code-behind's CrystalReportViewer1 its value, so
            // the field stays null until the content template has run.
            this.CrystalReportViewer1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "CrystalReportViewer1";
            // With AutoDataBind on, the viewer binds its report source itself; the code-behind
            // also calls DataBind on every load.
            @__ctrl.AutoDataBind = true;
            @__ctrl.BestFitPage = false;
            @__ctrl.EnableTheming = true;
            @__ctrl.HasCrystalLogo = false;
            // The viewer and its panel share the same 1000 by 594 pixel size, so the panel neither
            // scrolls nor leaves a margin around it.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1000D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(594D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DisplayGroupTree = false;
            @__ctrl.SeparatePages = true;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanel1() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.Panel1 = @__ctrl;
            // The panel is created inside a content template that the master instantiates, so its
            // TemplateControl is pointed back at this page.
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Panel1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(594D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1000D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.None;
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            CrystalDecisions.Web.CrystalReportViewer @__ctrl1 = this.@__BuildControlCrystalReportViewer1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent1(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            // The panel, and with it the viewer, is built only when the master runs this template,
            // not when the page is constructed.
            global::System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPanel1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_projects_webui_exportsheet_aspx @__ctrl) {
            // MasterPageFile can only be changed before PreInit, so it is fixed here while the
            // tree is built.
            @__ctrl.MasterPageFile = "~/Masters/Commun/EmptyMaster.master";
            @__ctrl.Title = "Untitled Page";
            this.InitializeCulture();
            // The delegate is stored, not run: __BuildControlContent1 executes when the master
            // instantiates the placeholder named ContentPlaceHolder1.
            this.AddContentTemplate("ContentPlaceHolder1", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlContent1)));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The pointer is set before the tree is built so that any resource-based literal can
            // read from the cached resource.
            this.SetStringResourcePointer(global::ASP.modules_projects_webui_exportsheet_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            // Dependencies are attached after the tree, using the wrapper cached by the first
            // instance.
            this.AddWrappedFileDependencies(global::ASP.modules_projects_webui_exportsheet_aspx.@__fileDependencies);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Returns a fixed value, so all instances of this page type report the same hash to
            // the framework.
            return -1326503338;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            // Delegates to Page, which runs the full page life cycle for the request.
            base.ProcessRequest(context);
        }
    }
}
