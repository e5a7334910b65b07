/*
 * Builds the control tree for the events edit page and registers the files that page depends on.
 * The constructor fills three static fields once per class, and FrameworkInitialize reads them on
 * every request before it builds the tree. __BuildControlTree adds the opening markup, the head
 * from __BuildControlHead1, a literal block taken from the string resource, and the form from
 * __BuildControlform1. The form holds an absolutely placed panel containing a WebPartManager and
 * one WebPartZone. The zone's only part, the EventEdit1 user control, comes from a template method
 * that the zone runs later, not while the tree is being built.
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
    public class modules_projects_webui_eventsedit_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_EventsEdit, IHttpHandler {
        
        /// <summary>
        /// Shared by every instance of this page. Once it is true, later constructors skip
        /// rereading the string resource and rebuilding the dependency list.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the string resource read on first construction. FrameworkInitialize points each
        /// instance at it, so resource-based literals can be cut out of it.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped form of the four dependency paths. FrameworkInitialize adds it to each instance,
        /// so edits to the page or to the user control's files are picked up.
        /// </summary>
        private static object @__fileDependencies;
        
        [DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_eventsedit_aspx() {
            // Set on every instance, ahead of the one-time block that reads the resource and the
            // dependencies for this path.
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/EventsEdit.aspx";
            if ((global::ASP.modules_projects_webui_eventsedit_aspx.@__initialized == false)) {
                global::ASP.modules_projects_webui_eventsedit_aspx.@__stringResource = this.ReadStringResource();
                string[] dependencies;
                // Four app-relative paths: the page markup and its code-behind, plus the markup
                // and code-behind of the EventEdit user control placed in the zone.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/EventsEdit.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/EventsEdit.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/EventEdit.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/EventEdit.ascx.cs";
                global::ASP.modules_projects_webui_eventsedit_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Set last, so both static fields are filled before any later instance skips this
                // block.
                global::ASP.modules_projects_webui_eventsedit_aspx.@__initialized = true;
            }
            // ScriptTimeout is in seconds, so 30000000 allows about 347 days per request. It runs
            // on every construction, outside the one-time block.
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
            // "head" is the tag name that gets rendered, and the control is stored in Head1 before
            // its children are added.
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            global::System.Web.UI.HtmlControls.HtmlTitle @__ctrl1;
            @__ctrl1 = this.__BuildControl__control2();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Added after the title, so it renders after it. From a page URL ending in
            // /Modules/Projects/WebUI/EventsEdit.aspx, the three "../" steps climb WebUI, Projects
            // and Modules, so the script loads from Scripts/FormatControl.js at the application
            // root.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    <script language=\"javascript\" src=\"../../../Scripts/FormatControl.js\"></script>\r\n"));
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartManager __BuildControlWebPartManager1() {
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            // The manager gets only an ID here, with no static connections or other settings.
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WebPartManager1 = @__ctrl;
            @__ctrl.ID = "WebPartManager1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_eventedit_ascx __BuildControlEventEdit1() {
            global::ASP.modules_projects_controls_eventedit_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_eventedit_ascx();
            this.EventEdit1 = @__ctrl;
            // InitializeAsUserControl ties the control to the page before its ID is set and before
            // it is added under the zone's template container.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "EventEdit1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::ASP.modules_projects_controls_eventedit_ascx @__ctrl1;
            @__ctrl1 = this.__BuildControlEventEdit1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n          \r\n        "));
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone1() {
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            // The page's stylesheet-theme skin is applied before ZoneTemplate and ID are set, so
            // explicit values set afterward override values from the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Wraps __BuildControl__control3 as the zone's template; the delegate does not run
            // here.
            @__ctrl.ZoneTemplate = new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlParameterEdit() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlParameterEdit = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlParameterEdit";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "z-index: 100; left: 0px;position: absolute; top: 0px");
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1;
            // The manager is added ahead of the zone, following the Web Parts rule that a page's
            // WebPartManager comes before the zones it manages.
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
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    <div>\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlParameterEdit();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_webui_eventsedit_aspx @__ctrl) {
            // Culture is set up before any child control is created, so those controls use the
            // request's culture.
            this.InitializeCulture();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl1;
            @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // This literal, between the head and the form, is read from the string resource at
            // offset 35357 with length 666. It works only because FrameworkInitialize set the
            // resource pointer before calling this method.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(35357, 666, true));
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl2;
            @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The resource pointer must be in place before __BuildControlTree runs, because the
            // resource-based literal reads from it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_webui_eventsedit_aspx.@__stringResource, 0);
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(global::ASP.modules_projects_webui_eventsedit_aspx.@__fileDependencies);
        }
        
        [DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Returns the same constant on every call, for every instance of this class.
            return -839169006;
        }
        
        [DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(global::System.Web.HttpContext context) {
            // Passes straight to Page.ProcessRequest, which runs the whole page lifecycle for the
            // request.
            base.ProcessRequest(context);
        }
    }
}
