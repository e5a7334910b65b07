/*
 * Builds the control tree for the ConfirmDeleteProject.aspx page on top of its code-behind class.
 * The first instance caches the string resource and the file dependency list in static fields.
 * FrameworkInitialize then points each instance at that resource, builds the tree and adds the
 * dependencies, in that order. The tree is a head holding a title, then literal markup, then a
 * form. The form's table holds a WebPartManager and, after it, a web part zone whose template
 * contains the ConfirmDeleteProject user control. Each build method creates one control, stores it
 * in the inherited field of the same name where there is one, and returns it for its parent to
 * add.
 */
namespace ASP {
    using System.Web;
    using System.Web.Caching;
    using System.Web.Compilation;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Diagnostics;
    
    
    /// <summary>
    /// Page handler deriving from the ConfirmDeleteProject code-behind, so the controls it assigns
    /// to Head1, WebPartManager1, Wpz1, form1 and ConfirmDeleteProject1 are the ones the
    /// code-behind reads.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_confirmdeleteproject_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_ConfirmDeleteProject, System.Web.IHttpHandler {
        
        /// <summary>
        /// Becomes true once the constructor has filled both static caches below, so later
        /// instances skip that work.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// String resource read once and shared by every instance;
        /// CreateResourceBasedLiteralControl reads slices of it, so FrameworkInitialize must point
        /// at it before the tree is built.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped form of the four dependency paths, added to each instance in
        /// FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_confirmdeleteproject_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/ConfirmDeleteProject.aspx";
            if ((ASP.modules_projects_webui_confirmdeleteproject_aspx.@__initialized == false)) {
                ASP.modules_projects_webui_confirmdeleteproject_aspx.@__stringResource = this.ReadStringResource();
                // Four paths: the page and its code-behind, and the user control it hosts with
                // that control's code-behind.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/ConfirmDeleteProject.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/ConfirmDeleteProject.aspx.cs";
                dependencies[2] = "~/Modules/Projects/Controls/ConfirmDeleteProject.ascx";
                dependencies[3] = "~/Modules/Projects/Controls/ConfirmDeleteProject.ascx.cs";
                ASP.modules_projects_webui_confirmdeleteproject_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Set last, so the flag is only true after both caches hold their values.
                ASP.modules_projects_webui_confirmdeleteproject_aspx.@__initialized = true;
            }
            // Runs for every instance, outside the first-time block; ScriptTimeout is measured in
            // seconds.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Builds the title with the literal text Option; it is kept in no field and is reached
        /// only through the head built below.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("Option"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the head, keeps it in Head1 and adds the title as its only child.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.HtmlControls.HtmlTitle __ctrl1;
            __ctrl1 = this.@__BuildControl__control2();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates a WebPartManager with no static connections; the form adds it ahead of the zone
        /// because web part zones look for a manager placed earlier on the page.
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
        /// Creates the user control; InitializeAsUserControl attaches it to this page before its ID
        /// is set. Only the zone template calls this, so ConfirmDeleteProject1 stays null until the
        /// zone instantiates that template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_projects_controls_confirmdeleteproject_ascx @__BuildControlConfirmDeleteProject1() {
            ASP.modules_projects_controls_confirmdeleteproject_ascx @__ctrl;
            @__ctrl = new ASP.modules_projects_controls_confirmdeleteproject_ascx();
            this.ConfirmDeleteProject1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ConfirmDeleteProject1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Zone template body: whitespace, the user control, then whitespace, added in that order
        /// to the container the zone passes in.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            ASP.modules_projects_controls_confirmdeleteproject_ascx __ctrl1;
            __ctrl1 = this.@__BuildControlConfirmDeleteProject1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
        }
        
        /// <summary>
        /// The skin is applied before the template and ID are set, so values set afterwards win
        /// over the skin; the template delegate runs when the zone builds its content, not here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWpz1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.Wpz1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control3));
            @__ctrl.ID = "Wpz1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds form1 as opening table markup, the manager, the zone and closing markup; the
        /// rendered order follows the order of these AddParsedSubObject calls.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 350px; height: 180px;z-index: 100; left: 0px; position: absolute; top: 0px;margin:0px\">\r\n    <tr>\r\n        <td style=\"width: 100px;\" valign=\"top\" align=\"left\">\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartManager __ctrl1;
            __ctrl1 = this.@__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartZone __ctrl2;
            __ctrl2 = this.@__BuildControlWpz1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n        </td>\r\n        </tr>\r\n        </table> \r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the page in document order: opening html literal, head, a literal read from the
        /// string resource, the form, then the closing tags.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_projects_webui_confirmdeleteproject_aspx @__ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead __ctrl1;
            __ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(__ctrl1);
            // Takes 667 characters starting at offset 17633 of the string resource set in
            // FrameworkInitialize; this is the markup between the head and the form.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(17633, 667, true));
            System.Web.UI.HtmlControls.HtmlForm __ctrl2;
            __ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        /// <summary>
        /// Order matters: the resource pointer is set before the tree is built because the tree
        /// reads literals from it, and the dependencies are added afterwards.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_projects_webui_confirmdeleteproject_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_projects_webui_confirmdeleteproject_aspx.@__fileDependencies);
        }
        
        /// <summary>
        /// Returns a fixed value, the same for every instance of this page type.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return 1894143238;
        }
        
        /// <summary>
        /// Hands the request to the base page lifecycle unchanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
