/*
 * Builds the server control tree for the ProjectAuthorizations page, which renders inside the
 * RightDoubleColumn master page. The constructor fills three static fields once per type: the
 * string resource, the wrapped file dependencies and a done flag. FrameworkInitialize later reads
 * them while __BuildControlTree builds the tree. That tree registers two content templates: Cph1
 * holds the WpmUser manager and zone Wpz1 with ProjectCodeList1, and Cph2 holds zone Wpz2 with
 * ProjectAuthorisedList1. The static connection Wpc1 in WpmUser joins the two user controls across
 * the zones by ID, with ProjectCodeList1 as provider and ProjectAuthorisedList1 as consumer.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls.WebParts;

    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_webui_projectauthorizations_aspx : Modules.Users.WebUI.Modules_Users_WebUI_ProjectAuthorizations, System.Web.IHttpHandler {
        /// <summary>
        /// Guards the one-time setup in the constructor; false until the first instance has stored
        /// the resource and dependencies, then true for the life of the type.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// String resource returned by ReadStringResource, shared by every instance and passed to
        /// SetStringResourcePointer in FrameworkInitialize.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped form of the twelve dependency paths, shared by every instance and attached to
        /// each page in FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;
        
        /// <summary>
        /// Sets the virtual path on every instance, fills the static fields only while the flag is
        /// false, and sets the script timeout on every instance.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_webui_projectauthorizations_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Users/WebUI/ProjectAuthorizations.aspx";
            if ((ASP.modules_users_webui_projectauthorizations_aspx.@__initialized == false)) {
                // Read before the flag is set, so FrameworkInitialize on this same instance
                // already finds the resource.
                ASP.modules_users_webui_projectauthorizations_aspx.@__stringResource = this.ReadStringResource();
                // Twelve paths: this page, the master page, the header, the footer and both list
                // user controls, each given as its markup file and its code file.
                dependencies = new string[12];
                dependencies[0] = "~/Masters/Projects/Controls/Footer.ascx.cs";
                dependencies[1] = "~/Modules/Users/Controls/ProjectCodeList.ascx.cs";
                dependencies[2] = "~/Masters/Projects/Controls/Footer.ascx";
                dependencies[3] = "~/Masters/Projects/Controls/Header.ascx.cs";
                dependencies[4] = "~/Modules/Users/WebUI/ProjectAuthorizations.aspx";
                dependencies[5] = "~/Modules/Users/Controls/ProjectAuthorisedList.ascx";
                dependencies[6] = "~/Masters/Projects/Controls/Header.ascx";
                dependencies[7] = "~/Modules/Users/WebUI/ProjectAuthorizations.aspx.cs";
                dependencies[8] = "~/Modules/Users/Controls/ProjectAuthorisedList.ascx.cs";
                dependencies[9] = "~/Masters/Projects/RightDoubleColumn.master";
                dependencies[10] = "~/Modules/Users/Controls/ProjectCodeList.ascx";
                dependencies[11] = "~/Masters/Projects/RightDoubleColumn.master.cs";
                ASP.modules_users_webui_projectauthorizations_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Set last, only after both static fields hold their values.
                ASP.modules_users_webui_projectauthorizations_aspx.@__initialized = true;
            }
            // ScriptTimeout is in seconds; it is assigned on each new instance, outside the
            // one-time block.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Builds the connection Wpc1, which names its ends only by ID. Those IDs must match the
        /// ones given to the user controls below, ProjectCodeList1 as provider and
        /// ProjectAuthorisedList1 as consumer, or the manager cannot resolve them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartConnection @__BuildControlWpc1() {
            System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartConnection();
            this.Wpc1 = @__ctrl;
            @__ctrl.ID = "Wpc1";
            @__ctrl.ConsumerID = "ProjectAuthorisedList1";
            @__ctrl.ProviderID = "ProjectCodeList1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the StaticConnections collection passed in with the single connection Wpc1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.WebParts.WebPartConnectionCollection __ctrl) {
            System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl2 = this.@__BuildControlWpc1();
            __ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Builds the manager WpmUser with this page as its template control. Its static
        /// connections are filled before it is returned, so Wpc1 exists before the manager joins
        /// the tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartManager @__BuildControlWpmUser() {
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WpmUser = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "WpmUser";
            this.@__BuildControl__control2(@__ctrl.StaticConnections);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates ProjectCodeList1 and stores it in the page field; InitializeAsUserControl ties
        /// it to this page before its ID is set.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_users_controls_projectcodelist_ascx @__BuildControlProjectCodeList1() {
            ASP.modules_users_controls_projectcodelist_ascx @__ctrl;
            @__ctrl = new ASP.modules_users_controls_projectcodelist_ascx();
            this.ProjectCodeList1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectCodeList1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for zone Wpz1: ProjectCodeList1 between whitespace literals, added to
        /// whatever container the zone passes in when it instantiates the template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ASP.modules_users_controls_projectcodelist_ascx @__ctrl2 = this.@__BuildControlProjectCodeList1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n        "));
        }
        
        /// <summary>
        /// Builds zone Wpz1. Its ZoneTemplate wraps __BuildControl__control3 as a delegate, so
        /// ProjectCodeList1 is created only when the zone instantiates the template, not here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWpz1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.Wpz1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControl__control3);
            @__ctrl.ID = "Wpz1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of content region Cph1. WpmUser is added before Wpz1, in line with the Web Parts
        /// rule that the manager comes before the zones it controls.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent1(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl2 = this.@__BuildControlWpmUser();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl3 = this.@__BuildControlWpz1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Creates ProjectAuthorisedList1, the consumer end of Wpc1, in the same way as
        /// ProjectCodeList1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_users_controls_projectauthorisedlist_ascx @__BuildControlProjectAuthorisedList1() {
            ASP.modules_users_controls_projectauthorisedlist_ascx @__ctrl;
            @__ctrl = new ASP.modules_users_controls_projectauthorisedlist_ascx();
            this.ProjectAuthorisedList1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectAuthorisedList1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for zone Wpz2: ProjectAuthorisedList1 between whitespace literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ASP.modules_users_controls_projectauthorisedlist_ascx @__ctrl2 = this.@__BuildControlProjectAuthorisedList1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        \r\n        "));
        }
        
        /// <summary>
        /// Builds zone Wpz2; as with Wpz1, the list inside is created only when the compiled
        /// template is instantiated.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWpz2() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.Wpz2 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControl__control4);
            @__ctrl.ID = "Wpz2";
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of content region Cph2, which holds only zone Wpz2; the manager for that zone sits
        /// in Cph1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent2(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2 = this.@__BuildControlWpz2();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
        }
        
        /// <summary>
        /// Sets the master page and title before the content templates are registered. The keys
        /// Cph1 and Cph2 must match ContentPlaceHolder IDs in the master. The two literals added to
        /// the page itself are only line breaks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_users_webui_projectauthorizations_aspx @__ctrl) {
            @__ctrl.MasterPageFile = "~/Masters/Projects/RightDoubleColumn.master";
            @__ctrl.Title = "Untitled Page";
            this.InitializeCulture();
            this.AddContentTemplate("Cph1", new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControlContent1));
            this.AddContentTemplate("Cph2", new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControlContent2));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Order matters here: the string resource pointer is set before the tree is built, and the
        /// file dependencies are attached after it. Both values come from the constructor's
        /// one-time setup.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_users_webui_projectauthorizations_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_users_webui_projectauthorizations_aspx.@__fileDependencies);
        }
        
        /// <summary>
        /// Returns a constant tied to this page type; nothing in it is computed.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -986020292;
        }
        
        /// <summary>
        /// Passes the request straight to the base page handler and adds no work of its own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
