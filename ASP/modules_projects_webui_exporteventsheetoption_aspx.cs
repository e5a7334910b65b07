/*
 * Serves the ExportEventSheetOption page as an HTTP handler. The first instance loads a shared
 * string resource and four dependency paths into static fields, and every instance sets its
 * virtual path and script timeout. FrameworkInitialize points the page at the resource, builds the
 * control tree and attaches the dependencies. The builders nest a head with the title Option, then
 * a form holding a fixed-size table. The table's cell contains the web part manager and the Wpz1
 * zone, whose template holds the ExportEventSheetOption user control.
 */
namespace ASP {
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Derives from the page's code-behind class; the builders assign its fields Head1, form1,
    /// WebPartManager1, Wpz1 and ExportEventSheetOption1.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_exporteventsheetoption_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_ExportEventSheetOption, System.Web.IHttpHandler {
        
        /// <summary>
        /// Guards the one-time static setup; once true, later instances skip reading the resource
        /// and building the dependency list.
        /// </summary>
        private static bool __initialized = false;
        
        /// <summary>
        /// Shared string resource that FrameworkInitialize hands to each page, from which the tree
        /// build cuts a markup block.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Wrapped dependency list built once and attached to every instance by
        /// AddWrappedFileDependencies.
        /// </summary>
        private static object __fileDependencies;
        
        /// <summary>
        /// Sets the app-relative path, runs the static setup only while __initialized is false,
        /// then sets the timeout.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_exporteventsheetoption_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/ExportEventSheetOption.aspx";
            if ((ASP.modules_projects_webui_exporteventsheetoption_aspx.__initialized == false)) {
                ASP.modules_projects_webui_exporteventsheetoption_aspx.__stringResource = this.ReadStringResource();
                // The page and its code file, plus the embedded user control and its code file.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/ExportEventSheetOption.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/ExportEventSheetOption.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/ExportEventSheetOption.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/ExportEventSheetOption.ascx.cs";
                ASP.modules_projects_webui_exporteventsheetoption_aspx.__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_projects_webui_exporteventsheetoption_aspx.__initialized = true;
            }
            // ScriptTimeout is in seconds, so 30000000 allows about 347 days per request (30000000
            // / 86400).
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Creates the title element holding the literal text Option.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle __BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("Option"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the head, stores it in Head1 and adds only the title, with no script tags.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead __BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.HtmlControls.HtmlTitle __ctrl1;
            __ctrl1 = this.__BuildControl__control2();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the manager that the Wpz1 zone needs and stores it in WebPartManager1; the form
        /// adds it ahead of the zone.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartManager __BuildControlWebPartManager1() {
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WebPartManager1 = @__ctrl;
            @__ctrl.ID = "WebPartManager1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the user control, stores it in ExportEventSheetOption1 and binds it to this page
        /// before setting its ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private modules_projects_controls_exporteventsheetoption_ascx __BuildControlExportEventSheetOption1() {
            modules_projects_controls_exporteventsheetoption_ascx @__ctrl;
            @__ctrl = new modules_projects_controls_exporteventsheetoption_ascx();
            this.ExportEventSheetOption1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ExportEventSheetOption1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for Wpz1: it runs only when the zone instantiates its template, adding the
        /// user control between whitespace literals to the given container.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            modules_projects_controls_exporteventsheetoption_ascx __ctrl1;
            __ctrl1 = this.__BuildControlExportEventSheetOption1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n               \r\n            "));
        }
        
        /// <summary>
        /// Creates Wpz1, applies the theme skin and sets its ZoneTemplate to a builder wrapping
        /// __BuildControl__control3.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWpz1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.Wpz1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control3));
            @__ctrl.ID = "Wpz1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds form1 around a literal table of 350 by 180 pixels, absolutely positioned at the
        /// top-left with no margin. The table's single 100-pixel cell holds the manager and then
        /// the zone.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm __BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 350px" +
                    "; height: 180px;z-index: 100; left: 0px; position: absolute; top: 0px;margin:0px" +
                    "\">\r\n    <tr>\r\n        <td style=\"width: 100px;\" valign=\"top\" align=\"left\">\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartManager __ctrl1;
            __ctrl1 = this.__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartZone __ctrl2;
            __ctrl2 = this.__BuildControlWpz1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n        </td>\r\n        </tr>\r\n        </table> \r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the top-level children in document order. These are the opening html literal, the
        /// head, a block of length 691 from the string resource at offset 49374, the form, and the
        /// closing tags with no trailing newline. InitializeCulture runs before any control is
        /// created.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_webui_exporteventsheetoption_aspx __ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead __ctrl1;
            __ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(49374, 691, true));
            System.Web.UI.HtmlControls.HtmlForm __ctrl2;
            __ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        /// <summary>
        /// The resource pointer must be set before __BuildControlTree reads its block; dependencies
        /// are attached after the tree is built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_projects_webui_exporteventsheetoption_aspx.__stringResource, 0);
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_projects_webui_exporteventsheetoption_aspx.__fileDependencies);
        }
        
        /// <summary>
        /// Returns a fixed number identifying this page type to the framework.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return 284386454;
        }
        
        /// <summary>
        /// Adds nothing to the base page processing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
#pragma warning restore 1591
