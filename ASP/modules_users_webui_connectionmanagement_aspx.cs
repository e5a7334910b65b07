/*
 * Serves the connection management page inside the ConnectionMaster master page, filling its Cph1
 * placeholder with a web-part manager and one web-part zone whose template hosts the
 * ConnectionManagement user control. The first instance to be constructed reads the string
 * resource and the page's file dependencies into statics, and later instances reuse them.
 * FrameworkInitialize points at those shared values and then builds the control tree through the
 * __Build methods. The builders for named controls store each control in its field before
 * returning it to the parent builder. Templates are only wrapped at this stage, so the zone's
 * contents are created when the zone instantiates its template.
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
    public class modules_users_webui_connectionmanagement_aspx : Modules.Users.WebUI.Modules_Users_WebUI_ConnectionManagement, System.Web.IHttpHandler {
        
        /// <summary>
        /// Stays false until the constructor has filled the two statics below, so the resource read
        /// and the dependency wrapping happen once per type rather than once per request.
        /// </summary>
        private static bool __initialized;
        
        private static object __stringResource;

        /// <summary>
        /// Wrapped form of the ten paths listed in the constructor, attached to every instance in
        /// FrameworkInitialize so that each of the page, master, header, footer and control files
        /// counts as a dependency of this page.
        /// </summary>
        private static object __fileDependencies;

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_webui_connectionmanagement_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Users/WebUI/ConnectionManagement.aspx";
            if ((ASP.modules_users_webui_connectionmanagement_aspx.__initialized == false)) {
                ASP.modules_users_webui_connectionmanagement_aspx.__stringResource = this.ReadStringResource();
                dependencies = new string[10];
                dependencies[0] = "~/Modules/Users/Controls/ConnectionManagement.ascx.cs";
                dependencies[1] = "~/Masters/Administration/Controls/Header.ascx";
                dependencies[2] = "~/Masters/Administration/ConnectionMaster.master.cs";
                dependencies[3] = "~/Modules/Users/WebUI/ConnectionManagement.aspx";
                dependencies[4] = "~/Masters/Administration/Controls/Footer.ascx.cs";
                dependencies[5] = "~/Modules/Users/WebUI/ConnectionManagement.aspx.cs";
                dependencies[6] = "~/Masters/Administration/Controls/Header.ascx.cs";
                dependencies[7] = "~/Masters/Administration/ConnectionMaster.master";
                dependencies[8] = "~/Modules/Users/Controls/ConnectionManagement.ascx";
                dependencies[9] = "~/Masters/Administration/Controls/Footer.ascx";
                ASP.modules_users_webui_connectionmanagement_aspx.__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_users_webui_connectionmanagement_aspx.__initialized = true;
            }
            // Runs on every construction, not only the first; ScriptTimeout is measured in
            // seconds.
            this.Server.ScriptTimeout = 30000000;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartManager __BuildControlWebPartManager1() {
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartManager();
            // Assigning the field declared on the base page class lets that class's code reach the
            // manager once the content template has run.
            this.WebPartManager1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "WebPartManager1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_users_controls_connectionmanagement_ascx __BuildControlConnectionManagement1() {
            ASP.modules_users_controls_connectionmanagement_ascx @__ctrl;
            @__ctrl = new ASP.modules_users_controls_connectionmanagement_ascx();
            this.ConnectionManagement1 = @__ctrl;
            // Binds the user control to the hosting page so it runs its own initialization before
            // it is given its ID and parsed into the zone template.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ConnectionManagement1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The literal controls hold the whitespace around the tag in the markup, so the
            // rendered output keeps the same layout.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ASP.modules_users_controls_connectionmanagement_ascx @__ctrl1 = this.__BuildControlConnectionManagement1();
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Wraps __BuildControl__control2, so a new ConnectionManagement control is built each
            // time the zone instantiates this template, not when the tree is built.
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(this.__BuildControl__control2);
            @__ctrl.ID = "WebPartZone1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlContent1(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            // The manager is parsed in before the zone, because web-part zones look for a
            // WebPartManager earlier in the page's control tree.
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1 = this.__BuildControlWebPartManager1();
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2 = this.__BuildControlWebPartZone1();
            __parser.AddParsedSubObject(@__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(ASP.modules_users_webui_connectionmanagement_aspx __ctrl) {
            // The Cph1 key passed to AddContentTemplate must match a ContentPlaceHolder ID in this
            // master page, which places the template's controls there when the master is applied.
            this.MasterPageFile = "~/Masters/Administration/ConnectionMaster.master";
            this.Title = "Untitled Page";
            this.InitializeCulture();
            this.AddContentTemplate("Cph1", new System.Web.UI.CompiledTemplateBuilder(this.__BuildControlContent1));
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // Only whitespace goes directly into the page; all visible content reaches the page
            // through the master and its Cph1 template.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Shares the string resource read once in the constructor, starting at offset 0,
            // instead of reading it for each instance.
            this.SetStringResourcePointer(ASP.modules_users_webui_connectionmanagement_aspx.__stringResource, 0);
            // The tree is built before the dependencies are added, and both steps rely on the
            // statics set by the constructor.
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_users_webui_connectionmanagement_aspx.__fileDependencies);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Returns the same constant for every instance of this page type.
            return -1854044062;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
