/*
 * Sets up the follow-up page as a content page of the SingleColumn master and assembles what goes
 * into the master's ContentPlaceHolder1. The constructor caches the string resource and fourteen
 * dependency paths in static fields the first time the class is constructed. FrameworkInitialize
 * then sets the master page file and registers __BuildControlContent1 as the content template.
 * That template adds a WebPartManager and three horizontal zones, holding the ProjectHeader1,
 * FollowUpManagment1 and DataVisibility1 user controls. Two static connections link these in a
 * chain: ProjectHeader1 provides to FollowUpManagment1, which in turn provides to DataVisibility1.
 * The connections find their ends by these ID strings.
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
    public class modules_projects_webui_followup_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_FollowUp, IHttpHandler {
        
        /// <summary>
        /// Class-wide flag; after the first construction, later instances reuse the static resource
        /// and dependency fields.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// String resource shared by all instances; FrameworkInitialize hands it to each page with
        /// offset 0.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Wrapped dependency list built once and attached to each instance in FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;
        
        [DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_followup_aspx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/FollowUp.aspx";
            if ((global::ASP.modules_projects_webui_followup_aspx.@__initialized == false)) {
                global::ASP.modules_projects_webui_followup_aspx.@__stringResource = this.ReadStringResource();
                string[] dependencies;
                // Fourteen paths, in no particular grouping. They cover the page and its
                // code-behind, the three user controls placed in zones, and the SingleColumn
                // master with its Header and Footer controls. Edits to the master's files
                // therefore also affect this page.
                dependencies = new string[14];
                dependencies[0] = "~/Modules/Projects/Controls/FollowUpManagment.ascx";
                dependencies[1] = "~/Modules/Projects/Controls/FollowUpManagment.ascx.cs";
                dependencies[2] = "~/Masters/CallCenter/Controls/Footer.ascx.cs";
                dependencies[3] = "~/Modules/Projects/Controls/ProjectHeader.ascx";
                dependencies[4] = "~/Modules/Projects/Controls/ProjectHeader.ascx.cs";
                dependencies[5] = "~/Modules/Projects/WebUI/FollowUp.aspx.cs";
                dependencies[6] = "~/Masters/CallCenter/SingleColumn.master";
                dependencies[7] = "~/Masters/CallCenter/Controls/Footer.ascx";
                dependencies[8] = "~/Masters/CallCenter/Controls/Header.ascx.cs";
                dependencies[9] = "~/Modules/Projects/Controls/DataVisibility.ascx";
                dependencies[10] = "~/Masters/CallCenter/Controls/Header.ascx";
                dependencies[11] = "~/Masters/CallCenter/SingleColumn.master.cs";
                dependencies[12] = "~/Modules/Projects/WebUI/FollowUp.aspx";
                dependencies[13] = "~/Modules/Projects/Controls/DataVisibility.ascx.cs";
                global::ASP.modules_projects_webui_followup_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Flipped only after both static fields are assigned.
                global::ASP.modules_projects_webui_followup_aspx.@__initialized = true;
            }
            // 30000000 seconds is roughly 347 days. This is applied on each construction, not just
            // the first.
            this.Server.ScriptTimeout = 30000000;
        }

        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartConnection __BuildControlConnexionStatic1() {
            global::System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartConnection();
            // Stored in the field before configuration, so the field already refers to the
            // connection when the manager's collection receives it.
            this.ConnexionStatic1 = @__ctrl;
            @__ctrl.ID = "ConnexionStatic1";
            // Both IDs must match the IDs given to the user controls below. ProjectHeader1
            // supplies data that FollowUpManagment1 consumes.
            @__ctrl.ConsumerID = "FollowUpManagment1";
            @__ctrl.ProviderID = "ProjectHeader1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartConnection __BuildControlConnexionStatic2() {
            global::System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartConnection();
            this.ConnexionStatic2 = @__ctrl;
            @__ctrl.ID = "ConnexionStatic2";
            // Second link in the chain: FollowUpManagment1 is the consumer in ConnexionStatic1 and
            // the provider here, feeding DataVisibility1.
            @__ctrl.ConsumerID = "DataVisibility1";
            @__ctrl.ProviderID = "FollowUpManagment1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(global::System.Web.UI.WebControls.WebParts.WebPartConnectionCollection @__ctrl) {
            global::System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl1;
            @__ctrl1 = this.__BuildControlConnexionStatic1();
            @__ctrl.Add(@__ctrl1);
            global::System.Web.UI.WebControls.WebParts.WebPartConnection @__ctrl2;
            @__ctrl2 = this.__BuildControlConnexionStatic2();
            @__ctrl.Add(@__ctrl2);
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartManager __BuildControlWebPartManager1() {
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartManager();
            this.WebPartManager1 = @__ctrl;
            // TemplateControl points at the page, which lets the manager be resolved against the
            // content page rather than the master.
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "WebPartManager1";
            // Connections are added after the ID is set, straight into the manager's own
            // StaticConnections collection.
            this.__BuildControl__control2(@__ctrl.StaticConnections);
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_projectheader_ascx __BuildControlProjectHeader1() {
            global::ASP.modules_projects_controls_projectheader_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_projectheader_ascx();
            this.ProjectHeader1 = @__ctrl;
            // Bound to the page before it gets the ID "ProjectHeader1", the ID that
            // ConnexionStatic1 names as provider.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "ProjectHeader1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::ASP.modules_projects_controls_projectheader_ascx @__ctrl1;
            @__ctrl1 = this.__BuildControlProjectHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone1() {
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone1 = @__ctrl;
            @__ctrl.TemplateControl = this;
            // The skin is applied first, so the template, ID and horizontal layout set afterward
            // take precedence over it.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ZoneTemplate = new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControl__control3));
            @__ctrl.ID = "WebPartZone1";
            // Horizontal layout places the zone's parts side by side instead of stacked.
            @__ctrl.LayoutOrientation = global::System.Web.UI.WebControls.Orientation.Horizontal;
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_followupmanagment_ascx __BuildControlFollowUpManagment1() {
            global::ASP.modules_projects_controls_followupmanagment_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_followupmanagment_ascx();
            this.FollowUpManagment1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            // This ID is referenced twice: as consumer in ConnexionStatic1 and as provider in
            // ConnexionStatic2.
            @__ctrl.ID = "FollowUpManagment1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control4(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::ASP.modules_projects_controls_followupmanagment_ascx @__ctrl1;
            @__ctrl1 = this.__BuildControlFollowUpManagment1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone2() {
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone2 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Same order as the other zones: skin first, then template, ID and layout.
            @__ctrl.ZoneTemplate = new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControl__control4));
            @__ctrl.ID = "WebPartZone2";
            @__ctrl.LayoutOrientation = global::System.Web.UI.WebControls.Orientation.Horizontal;
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::ASP.modules_projects_controls_datavisibility_ascx __BuildControlDataVisibility1() {
            global::ASP.modules_projects_controls_datavisibility_ascx @__ctrl;
            @__ctrl = new global::ASP.modules_projects_controls_datavisibility_ascx();
            this.DataVisibility1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            // The ID must stay "DataVisibility1" to match ConnexionStatic2's ConsumerID.
            @__ctrl.ID = "DataVisibility1";
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control5(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::ASP.modules_projects_controls_datavisibility_ascx @__ctrl1;
            @__ctrl1 = this.__BuildControlDataVisibility1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.WebParts.WebPartZone __BuildControlWebPartZone3() {
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.WebParts.WebPartZone();
            this.WebPartZone3 = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Binds __BuildControl__control5 as the zone template; the user control is not created
            // here.
            @__ctrl.ZoneTemplate = new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControl__control5));
            @__ctrl.ID = "WebPartZone3";
            @__ctrl.LayoutOrientation = global::System.Web.UI.WebControls.Orientation.Horizontal;
            return @__ctrl;
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControlContent1(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n "));
            global::System.Web.UI.WebControls.WebParts.WebPartManager @__ctrl1;
            // The manager precedes all three zones, as Web Parts requires of the page's
            // WebPartManager.
            @__ctrl1 = this.__BuildControlWebPartManager1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl2;
            @__ctrl2 = this.__BuildControlWebPartZone1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl3;
            @__ctrl3 = this.__BuildControlWebPartZone2();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::System.Web.UI.WebControls.WebParts.WebPartZone @__ctrl4;
            @__ctrl4 = this.__BuildControlWebPartZone3();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_webui_followup_aspx @__ctrl) {
            // Assigned during FrameworkInitialize, before PreInit, which is the latest point the
            // platform accepts a MasterPageFile change.
            @__ctrl.MasterPageFile = "~/Masters/CallCenter/SingleColumn.master";
            // An empty string, so any title for this page has to come from elsewhere.
            @__ctrl.Title = "";
            this.InitializeCulture();
            // Registers the content by placeholder name; "ContentPlaceHolder1" must match a
            // placeholder ID in the master for the content to appear.
            this.AddContentTemplate("ContentPlaceHolder1", new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.__BuildControlContent1)));
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The only direct child here is a newline literal, because the visible markup comes
            // from the master and the registered content template.
            __parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }
        
        [DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The resource pointer is set before the tree is built, then the dependencies are
            // attached.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_webui_followup_aspx.@__stringResource, 0);
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(global::ASP.modules_projects_webui_followup_aspx.@__fileDependencies);
        }
        
        [DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Constant for this class, returned unchanged on every call.
            return 1621302626;
        }
        
        [DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(global::System.Web.HttpContext context) {
            // Delegates directly to the base page's request processing.
            base.ProcessRequest(context);
        }
    }
}
