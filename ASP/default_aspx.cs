/*
 * Compiled page class for Default.aspx, derived from the _Default code-behind. The first instance
 * builds a list of six file dependencies and stores it in static fields that every later instance
 * reuses. FrameworkInitialize then builds the control tree: it turns off event validation,
 * attaches the Home master page, runs culture initialization and registers the ContentPlaceHolder1
 * template. Finally it attaches the stored dependencies. Request handling is left to the base
 * page.
 */
namespace ASP {
    using System.Diagnostics;
    using System.Runtime.CompilerServices;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using Objects;
    using BLL;
    using Resources;

    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class default_aspx : global::_Default, System.Web.IHttpHandler {

        /// <summary>
        /// Becomes true once the static dependency list exists, so later constructor calls skip
        /// rebuilding it; all instances share it.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Wrapped dependency list from GetWrappedFileDependencies, attached to every instance in
        /// FrameworkInitialize.
        /// </summary>
        private static object @__fileDependencies;

    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public default_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Default.aspx";
            if ((global::ASP.default_aspx.@__initialized == false)) {
                // Six entries: the page, master page and footer user control, each followed by its
                // code file.
                dependencies = new string[6];
                dependencies[0] = "~/Default.aspx";
                dependencies[1] = "~/Masters/Commun/Controls/FooterAuthentification.ascx";
                dependencies[2] = "~/Masters/Commun/Controls/FooterAuthentification.ascx.cs";
                dependencies[3] = "~/Masters/Commun/Home.master";
                dependencies[4] = "~/Masters/Commun/Home.master.cs";
                dependencies[5] = "~/Default.aspx.cs";
                // The list is stored before the flag is set, so the flag never reports a list that
                // has not yet been stored.
                global::ASP.default_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                global::ASP.default_aspx.@__initialized = true;
            }
            // ScriptTimeout is in seconds and is set on every instance, not only the first.
            this.Server.ScriptTimeout = 30000000;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlContent1(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The ContentPlaceHolder1 content consists only of this line break.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.default_aspx @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser;
            @__ctrl.EnableEventValidation = false;
            // The master page must be set before the content template is registered for its
            // placeholder.
            @__ctrl.MasterPageFile = "~/Masters/Commun/Home.master";
            this.InitializeCulture();
            // The master page calls __BuildControlContent1 through this builder when it fills
            // ContentPlaceHolder1.
            this.AddContentTemplate("ContentPlaceHolder1", new global::System.Web.UI.CompiledTemplateBuilder(new global::System.Web.UI.BuildTemplateMethod(this.@__BuildControlContent1)));
            @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n\r\n"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base page initializes first, then the tree is built, then the static
            // dependencies from the constructor are added.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(global::ASP.default_aspx.@__fileDependencies);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -1005266328;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override void ProcessRequest(global::System.Web.HttpContext context) {
            base.ProcessRequest(context);
        }
    }
}
