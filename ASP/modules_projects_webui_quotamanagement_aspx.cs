/*
 * Serves the QuotaManagement page as an HTTP handler that renders through the SingleColumn master
 * page. The first instance loads a shared string resource and ten dependency paths, and every
 * instance sets its path and script timeout. The paths cover the page, the master, and the header,
 * footer and CurrentConstruction controls with their code files. The page builds no head or form
 * of its own. Its tree only names the master, sets a title and registers a content template for
 * ContentPlaceHolder1 that holds the CurrentConstruction user control.
 */
namespace ASP {
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Derives from the page's code-behind class, whose CurrentConstruction1 field the content
    /// builder assigns.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_quotamanagement_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_QuotaManagement, System.Web.IHttpHandler {
        
        /// <summary>
        /// Guards the one-time static setup; once true, later instances reuse the static resource
        /// and dependencies.
        /// </summary>
        private static bool __initialized = false;
        
        /// <summary>
        /// Shared string resource handed to each page in FrameworkInitialize.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Wrapped dependency list attached to every instance.
        /// </summary>
        private static object __fileDependencies;
        
        /// <summary>
        /// Sets the app-relative path, runs the static setup only once, then sets the timeout.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_quotamanagement_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/QuotaManagement.aspx";
            if ((ASP.modules_projects_webui_quotamanagement_aspx.__initialized == false)) {
                ASP.modules_projects_webui_quotamanagement_aspx.__stringResource = this.ReadStringResource();
                // Ten paths cover this page and the master it renders through, so edits to the
                // master or to its header, footer and CurrentConstruction controls are tracked
                // against this page too.
                dependencies = new string[10];
                dependencies[0] = "~/Masters/Projects/SingleColumn.master";
                dependencies[1] = "~/Masters/Projects/Controls/Footer.ascx.cs";
                dependencies[2] = "~/Masters/Projects/Controls/Header.ascx.cs";
                dependencies[3] = "~/Masters/Commun/Controls/CurrentConstruction.ascx";
                dependencies[4] = "~/Masters/Commun/Controls/CurrentConstruction.ascx.cs";
                dependencies[5] = "~/Masters/Projects/Controls/Footer.ascx";
                dependencies[6] = "~/Modules/Projects/WebUI/QuotaManagement.aspx.cs";
                dependencies[7] = "~/Modules/Projects/WebUI/QuotaManagement.aspx";
                dependencies[8] = "~/Masters/Projects/Controls/Header.ascx";
                dependencies[9] = "~/Masters/Projects/SingleColumn.master.cs";
                ASP.modules_projects_webui_quotamanagement_aspx.__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                ASP.modules_projects_webui_quotamanagement_aspx.__initialized = true;
            }
            // ScriptTimeout is in seconds, so 30000000 is about 347 days per request.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Creates the CurrentConstruction control, stores it in CurrentConstruction1 and binds it
        /// to this page before setting its ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_commun_controls_currentconstruction_ascx __BuildControlCurrentConstruction1() {
            masters_commun_controls_currentconstruction_ascx @__ctrl;
            @__ctrl = new masters_commun_controls_currentconstruction_ascx();
            this.CurrentConstruction1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "CurrentConstruction1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Content body for ContentPlaceHolder1; it runs only when the template is instantiated,
        /// adding the control between newline literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlContent1(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            masters_commun_controls_currentconstruction_ascx __ctrl1;
            __ctrl1 = this.__BuildControlCurrentConstruction1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// The master file and title are set before the content template is registered. The
        /// template is matched to the master by the placeholder name ContentPlaceHolder1. The
        /// page's own direct children are just one newline literal.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_webui_quotamanagement_aspx __ctrl) {
            __ctrl.MasterPageFile = "~/Masters/Projects/SingleColumn.master";
            __ctrl.Title = "Untitled Page";
            this.InitializeCulture();
            this.AddContentTemplate("ContentPlaceHolder1", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControlContent1)));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Sets the resource pointer, builds the tree, then attaches the dependencies, in that
        /// order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_projects_webui_quotamanagement_aspx.__stringResource, 0);
            this.__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_projects_webui_quotamanagement_aspx.__fileDependencies);
        }
        
        /// <summary>
        /// Returns a fixed number identifying this page type to the framework.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -178103144;
        }
        
        /// <summary>
        /// Adds nothing to the base page processing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
#pragma warning restore 1591
