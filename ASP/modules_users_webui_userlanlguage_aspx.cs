/*
 * Builds the UserLanlguage page as a standalone HTML document with no master page. The constructor
 * does the same once-per-type setup of string resource and four file dependencies.
 * FrameworkInitialize then builds the tree: a head titled Option, a body whose onblur calls
 * window.focus(), and form1 holding panel PnlOption, which wraps the UserLanlguage1 user control.
 * The form, panel and user control are stored in the fields declared by
 * Modules_Users_WebUI_UserLanlguage.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls.WebParts;

    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_webui_userlanlguage_aspx : Modules.Users.WebUI.Modules_Users_WebUI_UserLanlguage, System.Web.IHttpHandler {
        /// <summary>
        /// Flag for the one-time static setup in the constructor; true once the resource and
        /// dependencies are stored.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// String resource read once by the first instance and pointed to in FrameworkInitialize.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped list of the page and the user control files, each as markup plus code.
        /// </summary>
        private static object @__fileDependencies;
        
        /// <summary>
        /// Sets the virtual path on every instance, fills the static fields only on the first, and
        /// sets the script timeout each time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_webui_userlanlguage_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Users/WebUI/UserLanlguage.aspx";
            if ((ASP.modules_users_webui_userlanlguage_aspx.@__initialized == false)) {
                // Read before the flag is set, so this instance's FrameworkInitialize already has
                // the resource.
                ASP.modules_users_webui_userlanlguage_aspx.@__stringResource = this.ReadStringResource();
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Users/WebUI/UserLanlguage.aspx";
                dependencies[1] = "~/Modules/Users/WebUI/UserLanlguage.aspx.cs";
                dependencies[2] = "~/Modules/Users/Controls/UserLanlguage.ascx";
                dependencies[3] = "~/Modules/Users/Controls/UserLanlguage.ascx.cs";
                ASP.modules_users_webui_userlanlguage_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_users_webui_userlanlguage_aspx.@__initialized = true;
            }
            // In seconds, assigned per instance rather than inside the one-time block.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Builds the title element, whose only child is the literal text Option.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control3() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("Option"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the head element with tag name head. It gets no ID and is not stored in a field,
        /// unlike the form and panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl2 = this.@__BuildControl__control3();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl2);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates UserLanlguage1, links it to this page with InitializeAsUserControl before
        /// setting its ID, and stores it in the page field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_users_controls_userlanlguage_ascx @__BuildControlUserLanlguage1() {
            ASP.modules_users_controls_userlanlguage_ascx @__ctrl;
            @__ctrl = new ASP.modules_users_controls_userlanlguage_ascx();
            this.UserLanlguage1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "UserLanlguage1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds panel PnlOption with the page skin applied. Its inline style places it absolutely
        /// at 2px from the top and left, and its children are UserLanlguage1 between whitespace
        /// literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlOption() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlOption = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlOption";
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("style", "z-index: 100; left: 2px; position: absolute; top: 2px");
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("           \r\n        "));
            ASP.modules_users_controls_userlanlguage_ascx @__ctrl2 = this.@__BuildControlUserLanlguage1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds form1 and puts PnlOption in it, so the user control renders inside the server
        /// form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl2 = this.@__BuildControlPnlOption();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_users_webui_userlanlguage_aspx @__ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<html >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl2 = this.@__BuildControl__control2();
            @__parser.AddParsedSubObject(@__ctrl2);
            // The body's onblur calls window.focus(), so the browser window takes focus back
            // whenever it loses it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<body Onblur=\"window.focus()\">\r\n    "));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl3 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_users_webui_userlanlguage_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_users_webui_userlanlguage_aspx.@__fileDependencies);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -1453140251;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
