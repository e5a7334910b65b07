/*
 * Builds the Quotas.aspx page on top of its code-behind and also declares a separate MedicalStruct
 * page class. The quotas page uses the SingleColumn master page and supplies only the content for
 * ContentPlaceHolder1. That content is a WebPartManager with two static connections, followed by
 * three horizontal web part zones holding the project header, the quotas header list and the
 * quotas detail list. The connections chain these controls by ID: the project header feeds the
 * header list, and the header list feeds the detail list, so changing any of those IDs breaks the
 * chain. The constructor caches the string resource and 14 dependency paths once, and
 * FrameworkInitialize applies them to each instance around building the tree.
 */
namespace ASP {
    using System;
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
    /// Handler class deriving from the Quotas code-behind; the build methods store each connection,
    /// manager, zone and user control in the inherited field of the same name.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_quotas_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_Quotas, System.Web.IHttpHandler {
        
        /// <summary>
        /// True once the string resource and dependency list are cached; each later constructor
        /// skips that work.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        private static object @__fileDependencies;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_quotas_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/Quotas.aspx";
            if ((ASP.modules_projects_webui_quotas_aspx.@__initialized == false)) {
                ASP.modules_projects_webui_quotas_aspx.@__stringResource = this.ReadStringResource();
                // Fourteen paths covering seven files, each with its code-behind: the page, the
                // master page, the master's header and footer controls, and the three user
                // controls placed in the zones.
                dependencies = new string[14];
                dependencies[0] = "~/Masters/CallCenter/Controls/Header.ascx";
                dependencies[1] = "~/Modules/Projects/Controls/QuotasHeaderList.ascx.cs";
                dependencies[2] = "~/Modules/Projects/WebUI/Quotas.aspx";
                dependencies[3] = "~/Masters/CallCenter/Controls/Footer.ascx.cs";
                dependencies[4] = "~/Modules/Projects/Controls/ProjectHeader.ascx.cs";
                dependencies[5] = "~/Modules/Projects/Controls/QuotasDetailList.ascx.cs";
                dependencies[6] = "~/Masters/CallCenter/Controls/Footer.ascx";
                dependencies[7] = "~/Masters/CallCenter/SingleColumn.master";
                dependencies[8] = "~/Masters/CallCenter/Controls/Header.ascx.cs";
                dependencies[9] = "~/Modules/Projects/WebUI/Quotas.aspx.cs";
                dependencies[10] = "~/Modules/Projects/Controls/QuotasHeaderList.ascx";
                dependencies[11] = "~/Masters/CallCenter/SingleColumn.master.cs";
                dependencies[12] = "~/Modules/Projects/Controls/QuotasDetailList.ascx";
                dependencies[13] = "~/Modules/Projects/Controls/ProjectHeader.ascx";
                ASP.modules_projects_webui_quotas_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Set only after both caches are assigned.
                ASP.modules_projects_webui_quotas_aspx.@__initialized = true;
            }
            // Set on each instance outside the first-time block; ScriptTimeout is measured in
            // seconds.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// First link of the chain, with ProjectHeader1 as provider and QuotasHeaderList1 as
        /// consumer. Both are matched by ID, so these strings must equal the IDs set in the user
        /// control build methods below.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartConnection @__BuildControlConnexionStatic1() {
            System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartConnection();
            this.ConnexionStatic1 = @__ctrl;
            @__ctrl.ID = "ConnexionStatic1";
            @__ctrl.ConsumerID = "QuotasHeaderList1";
            @__ctrl.ProviderID = "ProjectHeader1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Second link: QuotasHeaderList1, the consumer of the first connection, is the provider
        /// here, and QuotasDetailList1 consumes from it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartConnection @__BuildControlWebPartConnection1() {
            System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartConnection();
            this.WebPartConnection1 = @__ctrl;
            @__ctrl.ID = "WebPartConnection1";
            @__ctrl.ConsumerID = "QuotasDetailList1";
            @__ctrl.ProviderID = "QuotasHeaderList1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the manager's StaticConnections collection with the header-to-list connection
        /// first, then the list-to-detail one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.WebParts.WebPartConnectionCollection @__ctrl) {
            System.Web.UI.WebControls.WebParts.WebPartConnection __ctrl1;
            __ctrl1 = this.@__BuildControlConnexionStatic1();
            @__ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.WebParts.WebPartConnection __ctrl2;
            __ctrl2 = this.@__BuildControlWebPartConnection1();
            @__ctrl.Add(__ctrl2);
        }
        
        /// <summary>
        /// Creates the manager, ties it to this page as its template control and adds the two
        /// static connections. The content adds it before any zone, as web part zones look for a
        /// manager earlier on the page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartManager @__BuildControlWebPartManager1() {
            System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WebPartManager1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "WebPartManager1";
            this.@__BuildControl__control2(@__ctrl.StaticConnections);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the project header user control; InitializeAsUserControl attaches it to the page
        /// before its ID is set. Only the first zone's template calls this, so ProjectHeader1 is
        /// null until that template runs.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_projects_controls_projectheader_ascx @__BuildControlProjectHeader1() {
            ASP.modules_projects_controls_projectheader_ascx @__ctrl;
            @__ctrl = new ASP.modules_projects_controls_projectheader_ascx();
            this.ProjectHeader1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectHeader1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body of WebPartZone1: whitespace, the project header, then whitespace.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ASP.modules_projects_controls_projectheader_ascx __ctrl1;
            __ctrl1 = this.@__BuildControlProjectHeader1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        /// <summary>
        /// First zone, laid out horizontally. The skin is applied before the template, ID and
        /// orientation are set, so those values override the skin, and the template delegate runs
        /// when the zone builds its content.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone1() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            @__ctrl.LayoutOrientation = System.Web.UI.WebControls.Orientation.Horizontal;
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the quotas header list, which is consumer in one connection and provider in the
        /// other, so its ID must stay QuotasHeaderList1 for both to resolve.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_projects_controls_quotasheaderlist_ascx @__BuildControlQuotasHeaderList1() {
            ASP.modules_projects_controls_quotasheaderlist_ascx @__ctrl;
            @__ctrl = new ASP.modules_projects_controls_quotasheaderlist_ascx();
            this.QuotasHeaderList1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "QuotasHeaderList1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body of WebPartZone2, holding the header list between whitespace literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ASP.modules_projects_controls_quotasheaderlist_ascx __ctrl1;
            __ctrl1 = this.@__BuildControlQuotasHeaderList1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        /// <summary>
        /// Second zone, set up like the first, with a template that builds the header list.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone2() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone2 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control4));
            @__ctrl.ID = "WebPartZone2";
            @__ctrl.LayoutOrientation = System.Web.UI.WebControls.Orientation.Horizontal;
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the quotas detail list at the end of the connection chain; its ID must match the
        /// ConsumerID of WebPartConnection1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_projects_controls_quotasdetaillist_ascx @__BuildControlQuotasDetailList1() {
            ASP.modules_projects_controls_quotasdetaillist_ascx @__ctrl;
            @__ctrl = new ASP.modules_projects_controls_quotasdetaillist_ascx();
            this.QuotasDetailList1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "QuotasDetailList1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body of WebPartZone3, holding the detail list between whitespace literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ASP.modules_projects_controls_quotasdetaillist_ascx __ctrl1;
            __ctrl1 = this.@__BuildControlQuotasDetailList1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        /// <summary>
        /// Third zone, horizontal and skinned like the other two, with a template that builds the
        /// detail list.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.WebParts.WebPartZone @__BuildControlWebPartZone3() {
            System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone3 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control5));
            @__ctrl.ID = "WebPartZone3";
            @__ctrl.LayoutOrientation = System.Web.UI.WebControls.Orientation.Horizontal;
            return @__ctrl;
        }
        
        /// <summary>
        /// Content for ContentPlaceHolder1: the manager first, then the three zones in order. It
        /// runs when the master page instantiates the content template, not while this page builds
        /// its own tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent1(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartManager __ctrl1;
            __ctrl1 = this.@__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone __ctrl2;
            __ctrl2 = this.@__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone __ctrl3;
            __ctrl3 = this.@__BuildControlWebPartZone2();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.WebParts.WebPartZone __ctrl4;
            __ctrl4 = this.@__BuildControlWebPartZone3();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n  \r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_projects_webui_quotas_aspx @__ctrl) {
            // With MasterPageFile set, the page renders inside the SingleColumn master, and this
            // page supplies only the content registered below.
            @__ctrl.MasterPageFile = "~/Masters/CallCenter/SingleColumn.master";
            @__ctrl.Title = "Untitled Page";
            this.InitializeCulture();
            // Registers Content1 under the name ContentPlaceHolder1; that name must match a
            // placeholder in the master page, or applying the master fails.
            this.AddContentTemplate("ContentPlaceHolder1", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlContent1)));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Only this newline literal is added directly to the page; everything visible comes
            // from the master and the content template.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Sets the resource pointer first, then builds the tree, then adds the dependencies.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_projects_webui_quotas_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_projects_webui_quotas_aspx.@__fileDependencies);
        }
        
        /// <summary>
        /// Returns a fixed value, the same for every instance of this page type.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return 1543157287;
        }
        
        /// <summary>
        /// Passes the request to the base page lifecycle unchanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
namespace Modules.Projects.WebUI {
    /// <summary>
    /// Page class for the MedicalStruct page. It declares fields for a static connection, a
    /// manager, two zones and two user controls. On load it stores
    /// Objects.Commun.Commun.MEDICALSTRUCTTREAT in Session under the key Numtraitement, which works
    /// because implementing IRequiresSessionState gives the page read-write session access.
    /// VerifyRenderingInServerForm is overridden with an empty body, so controls rendered outside a
    /// server form do not raise the base class's exception.
    /// </summary>
    public class Modules_Projects_WebUI_MedicalStruct : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
        
        /// <summary>
        /// ConnexionStatic1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic1;
        
        /// <summary>
        /// WebPartManager1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// MedicalStructList1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_MedicalStructList MedicalStructList1;
        
        /// <summary>
        /// WebPartZone1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        /// <summary>
        /// MedicalStructDetail1 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected global::ASP.modules_projects_controls_medicalstructdetail_ascx MedicalStructDetail1;
        
        /// <summary>
        /// WebPartZone2 control.
        /// </summary>
        /// <remarks>
        /// Champ généré automatiquement.
        /// Pour modifier, déplacez la déclaration du champ du fichier de concepteur dans le fichier de code-behind.
        /// </remarks>
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
        
        /// <summary>
        /// Page_Load Event.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) 
        {
			//Numéro du traitement
			Session["Numtraitement"] = Objects.Commun.Commun.MEDICALSTRUCTTREAT;
        }
        
        
        /// <summary>
        /// VerifyRenderingInServerForm method.
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control) 
        {
        }
        
        /// <summary>
        /// Profile property.
        /// </summary>
        protected ProfileCommon Profile {
            // Casts the request's profile to ProfileCommon: a profile of another type throws
            // InvalidCastException, and a null profile yields null.
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance property.
        /// </summary>
        protected global::ASP.global_asax ApplicationInstance {
            // Casts the running application instance to global_asax, with the same cast rules as
            // Profile.
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
