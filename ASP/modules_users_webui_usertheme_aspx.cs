/*
 * Serves a standalone theme page that writes its own html, head and body instead of using a master
 * page. The first instance constructed caches the string resource and the four markup and code
 * files of the page and its UserTheme control in statics. FrameworkInitialize builds the tree from
 * the outside in: literal html, a head with an "Option" title, the body and form, an absolutely
 * placed panel, and finally the UserTheme user control. The named builders store each control in
 * its field before returning it. The body pulls the window back into focus whenever it loses
 * focus.
 */
namespace ASP {
    using System.Web;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using Anthem;
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_webui_usertheme_aspx : Modules.Users.WebUI.Modules_Users_WebUI_UserTheme, System.Web.IHttpHandler {
        
        /// <summary>
        /// Stays false until the first instance has filled the shared string resource and
        /// dependency list, so later instances skip that work.
        /// </summary>
        private static bool __initialized;
        
        private static object __stringResource;

        /// <summary>
        /// Wrapped list of the page and UserTheme markup and code files, attached to each instance
        /// in FrameworkInitialize.
        /// </summary>
        private static object __fileDependencies;

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_webui_usertheme_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Users/WebUI/UserTheme.aspx";
            if ((ASP.modules_users_webui_usertheme_aspx.__initialized == false)) {
                ASP.modules_users_webui_usertheme_aspx.__stringResource = this.ReadStringResource();
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Users/WebUI/UserTheme.aspx";
                dependencies[1] = "~/Modules/Users/WebUI/UserTheme.aspx.cs";
                dependencies[2] = "~/Modules/Users/Controls/UserTheme.ascx";
                dependencies[3] = "~/Modules/Users/Controls/UserTheme.ascx.cs";
                ASP.modules_users_webui_usertheme_aspx.__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_users_webui_usertheme_aspx.__initialized = true;
            }
            // Set on every construction, in seconds, independent of the one-time setup above.
            this.Server.ScriptTimeout = 30000000;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle __BuildControl__control3() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The literal "Option" is the title's only child and becomes the window title text.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("Option"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead __BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            // The "head" tag name makes the control render as the head element, and because the
            // head is a server control, Page.Header is available to the page's code.
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl1 = this.__BuildControl__control3();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_users_controls_usertheme_ascx __BuildControlUserTheme1() {
            ASP.modules_users_controls_usertheme_ascx @__ctrl;
            @__ctrl = new ASP.modules_users_controls_usertheme_ascx();
            this.UserTheme1 = @__ctrl;
            // Binds the user control to this page so its own initialization runs before it
            // receives its ID and joins the panel.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "UserTheme1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlOption() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlOption = @__ctrl;
            // Applies any skin the page theme defines for Panel before the ID and inline style are
            // set.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The inline style added next pins the panel absolutely, 2px from the top-left corner,
            // with a z-index of 100.
            @__ctrl.ID = "PnlOption";
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("style", "z-index: 100; left: 2px; position: absolute; top: 2px");
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("           \r\n        "));
            ASP.modules_users_controls_usertheme_ascx @__ctrl1 = this.__BuildControlUserTheme1();
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm __BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            // Stores the form in the field declared on the base page class so its code can reach
            // it.
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            // The panel is the form's only server control; the literals around it keep the
            // markup's indentation.
            System.Web.UI.WebControls.Panel @__ctrl1 = this.__BuildControlPnlOption();
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(ASP.modules_users_webui_usertheme_aspx __ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The html and body tags are emitted as plain literal text around the head and form
            // controls, so the head and form are the only parts of the page outline that server
            // code can reach.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<html>\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.__BuildControl__control2();
            __parser.AddParsedSubObject(@__ctrl1);
            // The onblur handler calls window.focus() each time the window loses focus, which
            // keeps the window in front.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<body Onblur=\"window.focus()\">\r\n    "));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.__BuildControlform1();
            __parser.AddParsedSubObject(@__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Reuses the string resource read once in the constructor, starting at offset 0.
            this.SetStringResourcePointer(ASP.modules_users_webui_usertheme_aspx.__stringResource, 0);
            // Builds the tree before attaching the shared dependencies, and both steps rely on the
            // statics set in the constructor.
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_users_webui_usertheme_aspx.__fileDependencies);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Returns the same constant for every instance of this page type.
            return 1832775740;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            // Adds nothing to the base page's request handling; the override only keeps the
            // IHttpHandler entry point on this class.
            base.ProcessRequest(context);
        }
    }
}
