/*
 * Builds the UserNew page as a standalone HTML document. The constructor does the once-per-type
 * setup of string resource and four file dependencies. FrameworkInitialize then builds, in order,
 * the html opening, head Head1 titled User New, a block of markup read from the string resource,
 * and form1, which posts. The form holds panel PnlUserNew with manager WebPartManager1 and zone
 * WebPartZone1. The zone's template creates UserNew1 only when the zone instantiates it. Head,
 * form, panel, manager, zone and user control are each stored in the page's fields as they are
 * built.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls.WebParts;

    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_webui_usernew_aspx : Modules.Users.WebUI.Modules_Users_WebUI_UserNew, System.Web.IHttpHandler {
        /// <summary>
        /// Guards the one-time setup; false until the first instance has stored both static values.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// String resource shared by all instances. FrameworkInitialize must point at it before the
        /// tree reads markup from it.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped list of the page and user control files, attached to each instance in
        /// FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;
        
        /// <summary>
        /// Sets the virtual path on every instance, does the static setup only on the first, and
        /// sets the script timeout each time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_webui_usernew_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Users/WebUI/UserNew.aspx";
            if ((ASP.modules_users_webui_usernew_aspx.@__initialized == false)) {
                // Loaded before the flag flips, so the resource-based literal built later for this
                // instance has data to read.
                ASP.modules_users_webui_usernew_aspx.@__stringResource = this.ReadStringResource();
                // Four paths: the page and the UserNew user control, each as markup plus code
                // file.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Users/WebUI/UserNew.aspx";
                dependencies[1] = "~/Modules/Users/WebUI/UserNew.aspx.cs";
                dependencies[2] = "~/Modules/Users/Controls/UserNew.ascx";
                dependencies[3] = "~/Modules/Users/Controls/UserNew.ascx.cs";
                ASP.modules_users_webui_usernew_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_users_webui_usernew_aspx.@__initialized = true;
            }
            // In seconds, assigned on each new instance.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Builds the title element holding the literal text User New.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("User New"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds head Head1 with tag name head, stores it in the page field, and adds the title as
        /// its only child.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl2 = this.@__BuildControl__control2();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl2);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds WebPartManager1 with only an ID; unlike the zone and panel, it has no skin
        /// applied.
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
        /// Creates UserNew1, links it to the page before its ID is set, and stores it in the field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_users_controls_usernew_ascx @__BuildControlUserNew1() {
            ASP.modules_users_controls_usernew_ascx @__ctrl;
            @__ctrl = new ASP.modules_users_controls_usernew_ascx();
            this.UserNew1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "UserNew1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for WebPartZone1: UserNew1 between whitespace literals, added to the
        /// container the zone supplies.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            ASP.modules_users_controls_usernew_ascx @__ctrl2 = this.@__BuildControlUserNew1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControl__control3);
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlUserNew() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlUserNew = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlUserNew";
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "z-index: 100; left: 2px;position: absolute; top: 2px");
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl2 = this.@__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl3 = this.@__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            @__ctrl.Method = "post";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <div>\r\n        "));
            System.Web.UI.WebControls.Panel @__ctrl2 = this.@__BuildControlPnlUserNew();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_users_webui_usernew_aspx @__ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl2 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Inserts 667 characters of markup starting at offset 0 of the string resource. This
            // depends on FrameworkInitialize having set the resource pointer before the tree is
            // built.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 667, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl3 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_users_webui_usernew_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_users_webui_usernew_aspx.@__fileDependencies);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return 1644524030;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
