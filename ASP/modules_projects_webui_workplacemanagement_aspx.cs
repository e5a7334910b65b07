/*
 * Builds the control tree for the workplace management page and registers its file dependencies.
 * On first construction, the constructor loads the string resource and four dependency paths into
 * static fields, and FrameworkInitialize reuses them on every request. __BuildControlTree writes
 * the opening markup, a head holding only an empty title, a resource-based literal, and a form.
 * The form holds the absolutely placed panel Pnl, which contains a WebPartManager and a single
 * WebPartZone. The zone's template creates the WorkPlaceManagement1 user control when the zone
 * instantiates it, so that field stays unset until then.
 */
namespace ASP {
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Runtime.CompilerServices;
    using System.Diagnostics;

    using System.Xml.XPath;

    
    [CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_workplacemanagement_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_WorkPlaceManagement, IHttpHandler {
        
        /// <summary>
        /// Static guard so the resource read and dependency setup happen for the first instance
        /// only.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Resource text shared across instances; each page gets a pointer to it in
        /// FrameworkInitialize.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped dependency set produced once and added to every instance.
        /// </summary>
        private static object @__fileDependencies;
        
        [DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_workplacemanagement_aspx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/WorkPlaceManagement.aspx";
            if ((global::ASP.modules_projects_webui_workplacemanagement_aspx.@__initialized == false)) {
                global::ASP.modules_projects_webui_workplacemanagement_aspx.@__stringResource = this.ReadStringResource();
                string[] dependencies;
                // The page markup and code-behind, plus the WorkPlaceManagement user control's
                // markup and code-behind.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/WorkPlaceManagement.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/WorkPlaceManagement.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/WorkPlaceManagement.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/WorkPlaceManagement.ascx.cs";
                global::ASP.modules_projects_webui_workplacemanagement_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Set after both static fields are populated, so a true flag always means they are
                // ready.
                global::ASP.modules_projects_webui_workplacemanagement_aspx.@__initialized = true;
            }
            // 30000000 seconds comes to about 347 days per request, reapplied on every
            // construction.
            this.Server.ScriptTimeout = 30000000;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlTitle __BuildControl__control2() {
            global::System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlTitle();
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlHead __BuildControlHead1() {
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            // Stores the head in Head1 and adds only the title. Unlike the events edit page, no
            // script literal is added here.
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            global::System.Web.UI.HtmlControls.HtmlTitle @__ctrl1;
            @__ctrl1 = this.__BuildControl__control2();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartManager __BuildControlWebPartManager1() {
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartManager();
            // Manager with only an ID: no connections and no TemplateControl are set here.
            this.WebPartManager1 = @__ctrl;
            @__ctrl.ID = "WebPartManager1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_workplacemanagement_ascx __BuildControlWorkPlaceManagement1() {
            global::ASP.modules_projects_controls_workplacemanagement_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_workplacemanagement_ascx();
            this.WorkPlaceManagement1 = @__ctrl;
            // Ties the user control to the page before its ID is set and it is placed in the
            // zone's container.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "WorkPlaceManagement1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::ASP.modules_projects_controls_workplacemanagement_ascx @__ctrl1;
            @__ctrl1 = this.__BuildControlWorkPlaceManagement1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone1() {
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            // The stylesheet-theme skin goes on before the template and ID, so those later
            // settings win over the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Only wraps the method; the user control is built later, by the zone.
            @__ctrl.ZoneTemplate = new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnl() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "z-index: 100; left: 0px;position: absolute; top: 0px");
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1;
            // The manager comes before the zone inside Pnl, following the Web Parts rule that the
            // manager precedes its zones.
            @__ctrl1 = this.__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2;
            @__ctrl2 = this.__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlForm __BuildControlform1() {
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Literal markup opens the div; the literal after the panel closes it, so the panel
            // renders inside that div.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n   \r\n    <div>\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnl();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_webui_workplacemanagement_aspx @__ctrl) {
            // Culture is initialized before any child control is created.
            this.InitializeCulture();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl1;
            @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Literal read from the string resource at offset 36023 with length 669, placed
            // between the head and the form. It depends on the resource pointer set in
            // FrameworkInitialize.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(36023, 669, true));
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl2;
            @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Order matters: the resource pointer must be set before the tree is built, because
            // the tree reads a resource-based literal.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_webui_workplacemanagement_aspx.@__stringResource, 0);
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(global::ASP.modules_projects_webui_workplacemanagement_aspx.@__fileDependencies);
        }
        
        [DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Fixed constant, the same for every instance of this class.
            return -1296255996;
        }
        
        [DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(global::System.Web.HttpContext context) {
            // Hands the request to Page.ProcessRequest unchanged.
            base.ProcessRequest(context);
        }
    }
}
