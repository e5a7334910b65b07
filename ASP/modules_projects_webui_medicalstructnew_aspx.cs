/*
 * Builds a standalone HTML page with no master that hosts the medical structure creation user
 * control inside a Web Parts zone. On first construction only, the constructor caches the string
 * resource and four file dependencies in statics shared by later instances. FrameworkInitialize
 * sets the resource pointer, and then __BuildControlTree emits the literal markup, an unnamed
 * head, a slice of the string resource and the form. The form holds an absolutely positioned panel
 * containing the WebPartManager and then a zone whose template creates the user control, and
 * builders fill the code-behind fields as they create controls.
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
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_medicalstructnew_aspx : global::Modules.Projects.WebUI.Modules_Projects_WebUI_MedicalStructNew, global::System.Web.IHttpHandler {
        
        private static bool @__initialized;

        private static object @__stringResource;

        private static object @__fileDependencies;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_medicalstructnew_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/MedicalStructNew.aspx";
            // Only the first instance runs this block, so the resource and dependency list are
            // read once and reused by every later instance.
            if ((global::ASP.modules_projects_webui_medicalstructnew_aspx.@__initialized == false)) {
                global::ASP.modules_projects_webui_medicalstructnew_aspx.@__stringResource = this.ReadStringResource();
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/MedicalStructNew.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/MedicalStructNew.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/MedicalStructNew.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/MedicalStructNew.ascx.cs";
                global::ASP.modules_projects_webui_medicalstructnew_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                global::ASP.modules_projects_webui_medicalstructnew_aspx.@__initialized = true;
            }
            // ScriptTimeout is in seconds, so 30000000 is about 347 days; every instance sets it
            // because it lies outside the one-time block.
            this.Server.ScriptTimeout = 30000000;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control3() {
            global::System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlTitle();
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlHead @__BuildControl__control2() {
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            // The head gets no ID and no field, so the code-behind cannot refer to it by name; the
            // "head" tag name still makes it the page header.
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlHead("head");
            global::System.Web.UI.HtmlControls.HtmlTitle @__ctrl1 = this.@__BuildControl__control3();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartManager @__BuildControlWebPartManager1() {
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartManager();
            // This gives the code-behind's WebPartManager1 its value.
            this.WebPartManager1 = @__ctrl;
            @__ctrl.ID = "WebPartManager1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_medicalstructnew_ascx @__BuildControlMedicalStructNew1() {
            global::ASP.modules_projects_controls_medicalstructnew_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_medicalstructnew_ascx();
            this.MedicalStructNew1 = @__ctrl;
            // InitializeAsUserControl ties the control to this page and starts its own
            // initialization before the ID is given.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "MedicalStructNew1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::ASP.modules_projects_controls_medicalstructnew_ascx @__ctrl1 = this.@__BuildControlMedicalStructNew1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone1() {
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The zone stores the delegate, so the user control is created only when the zone
            // builds its contents.
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control4));
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnl() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "z-index: 100; left: 0px;position: absolute; top: 0px");
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            // The manager is added before the zone because Web Parts zones need a WebPartManager
            // that precedes them on the page.
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1 = this.@__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2 = this.@__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The literal wraps the panel in a div inside the form.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n   \r\n    <div>\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl1 = this.@__BuildControlPnl();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_projects_webui_medicalstructnew_aspx @__ctrl) {
            // Culture is set before any control is built, so resource lookups made during building
            // use the request's culture.
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControl__control2();
            @__parser.AddParsedSubObject(@__ctrl1);
            // This takes 669 characters starting at offset 22178 of the string resource cached by
            // the constructor, which depends on the pointer set in FrameworkInitialize.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(22178, 669, true));
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes body and html; this literal carries no trailing line break.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The resource pointer is set before the tree is built because the tree reads a slice
            // of it.
            this.SetStringResourcePointer(global::ASP.modules_projects_webui_medicalstructnew_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(global::ASP.modules_projects_webui_medicalstructnew_aspx.@__fileDependencies);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Returns a fixed value, so all instances of this page type report the same hash to
            // the framework.
            return 1076961599;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            // Delegates to Page, which runs the page life cycle.
            base.ProcessRequest(context);
        }
    }
}
