/*
 * Serves the EditPatientFromCallCenter page as an HTTP handler. The first instance loads a shared
 * string resource and four dependency paths into static fields, and every instance sets its
 * virtual path and script timeout. FrameworkInitialize points the page at the shared resource,
 * builds the control tree through the __BuildControl methods and attaches the dependencies. Each
 * builder creates one control, stores it in the base class field of the same name and appends it
 * to its parent. The tree therefore follows markup order: head, form, popup panel, web part
 * manager, then a zone whose template holds the user control.
 */
namespace ASP {
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Derives from the page's code-behind class, whose fields (Head1, form1, PnlPopUp,
    /// WebPartManager1, WebPartZone1, EditPatientFromCallCenter1) the builders assign, so code in
    /// that class works on the same instances that are rendered.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_editpatientfromcallcenter_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_EditPatientFromCallCenter, System.Web.IHttpHandler {
        
        /// <summary>
        /// Guards the one-time static setup in the constructor; once true, later instances reuse
        /// the string resource and dependency list instead of building them again.
        /// </summary>
        private static bool __initialized = false;
        
        /// <summary>
        /// Shared string resource of static markup; FrameworkInitialize hands it to each page so
        /// CreateResourceBasedLiteralControl can cut blocks out of it by offset and length.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Dependency list in the wrapped form that AddWrappedFileDependencies expects, built once
        /// from the four paths and attached to every page instance.
        /// </summary>
        private static object __fileDependencies;
        
        /// <summary>
        /// Sets the app-relative path, runs the static setup only while __initialized is false,
        /// then sets the timeout.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_editpatientfromcallcenter_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/EditPatientFromCallCenter.aspx";
            if ((ASP.modules_projects_webui_editpatientfromcallcenter_aspx.__initialized == false)) {
                ASP.modules_projects_webui_editpatientfromcallcenter_aspx.__stringResource = this.ReadStringResource();
                // The page and its code file, plus the embedded user control and its code file, so
                // a change to any of the four is tracked against this page.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/EditPatientFromCallCenter.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/EditPatientFromCallCenter.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/EditPatientFromCallCenter.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/EditPatientFromCallCenter.ascx.cs";
                ASP.modules_projects_webui_editpatientfromcallcenter_aspx.__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_projects_webui_editpatientfromcallcenter_aspx.__initialized = true;
            }
            // ScriptTimeout is in seconds, so 30000000 lets a request run about 347 days (30000000
            // / 86400); it is set on every instance, outside the one-time block.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Creates an empty title element with no text; the head adds it as its first child.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle __BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the head, stores it in Head1, adds the title, then adds a literal script tag for
        /// FormatControl.js. From a page under Modules/Projects/WebUI/, the three ".." steps climb
        /// to the folder that holds Modules, where Scripts is looked up.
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
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <script language=\"javascript\" src=\"../../../Scripts/FormatControl.js" +
                    "\"></script>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the manager that web part zones on the page need and stores it in
        /// WebPartManager1; the panel adds it before the zone.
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
        /// Creates the user control, stores it in EditPatientFromCallCenter1 and binds it to this
        /// page with InitializeAsUserControl before setting its ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private modules_projects_controls_editpatientfromcallcenter_ascx __BuildControlEditPatientFromCallCenter1() {
            modules_projects_controls_editpatientfromcallcenter_ascx @__ctrl;
            @__ctrl = new modules_projects_controls_editpatientfromcallcenter_ascx();
            this.EditPatientFromCallCenter1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "EditPatientFromCallCenter1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for WebPartZone1: it runs only when the zone instantiates its
        /// ZoneTemplate, adding the user control between whitespace literals to the container it is
        /// given.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            modules_projects_controls_editpatientfromcallcenter_ascx __ctrl1;
            __ctrl1 = this.__BuildControlEditPatientFromCallCenter1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        /// <summary>
        /// Creates WebPartZone1, applies the theme skin, and gives it a compiled template wrapping
        /// __BuildControl__control3 instead of adding the user control as a direct child.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds PnlPopUp, pinned to the top-left corner with z-index 100 by an inline style, and
        /// fills it with the manager and then the zone.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlPopUp() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlPopUp = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPopUp";
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "z-index: 100; left: 0px;position: absolute; top: 0px");
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartManager __ctrl1;
            __ctrl1 = this.__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartZone __ctrl2;
            __ctrl2 = this.__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds form1 and wraps the panel in a literal div, so every server control of the page
        /// sits inside the form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm __BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <div>\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl1;
            __ctrl1 = this.__BuildControlPnlPopUp();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the top-level children in document order. These are the opening html literal, the
        /// head, a block of length 667 taken from the string resource at offset 0, the form, and
        /// the closing body and html tags. InitializeCulture runs first so culture settings apply
        /// before any control is created.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_webui_editpatientfromcallcenter_aspx __ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead __ctrl1;
            __ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 667, true));
            System.Web.UI.HtmlControls.HtmlForm __ctrl2;
            __ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        /// <summary>
        /// Order matters here. The resource pointer must be set before __BuildControlTree, which
        /// reads a block from it. Dependencies are attached once the tree exists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_projects_webui_editpatientfromcallcenter_aspx.__stringResource, 0);
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_projects_webui_editpatientfromcallcenter_aspx.__fileDependencies);
        }
        
        /// <summary>
        /// Returns a fixed number that identifies this page type to the framework.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return 728591608;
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
