/*
 * Builds the control tree for the FormRequest.aspx page. The tree holds a doctype and html
 * literal, a head with an empty title, and a form whose two-row table shows an image above a bold
 * black label. The first instance caches the string resource and dependency list in static fields.
 * FrameworkInitialize then sets the resource pointer, builds the tree and adds the dependencies,
 * in that order. The image, label and form are stored in inherited fields so the code-behind can
 * reach them, while the head and title exist only in the tree.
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
    /// Handler class deriving from the FormRequest code-behind; it assigns the inherited fields
    /// ImgConstruction, LblDetail and form1.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_webui_formrequest_aspx : Modules.Projects.WebUI.Modules_Projects_WebUI_FormRequest, System.Web.IHttpHandler {
        
        /// <summary>
        /// Guards the first-time block in the constructor; it is true once the string resource and
        /// dependency list are cached.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        private static object @__fileDependencies;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_webui_formrequest_aspx() {
            string[] dependencies;
            this.AppRelativeVirtualPath = "~/Modules/Projects/WebUI/FormRequest.aspx";
            if ((ASP.modules_projects_webui_formrequest_aspx.@__initialized == false)) {
                ASP.modules_projects_webui_formrequest_aspx.@__stringResource = this.ReadStringResource();
                // Four paths: the page and its code-behind, plus a user control and its
                // code-behind.
                dependencies = new string[4];
                dependencies[0] = "~/Modules/Projects/WebUI/FormRequest.aspx";
                dependencies[1] = "~/Modules/Projects/WebUI/FormRequest.aspx.cs";
                dependencies[2] = "~/Masters/Commun/Controls/CurrentConstruction.ascx";
                dependencies[3] = "~/Masters/Commun/Controls/CurrentConstruction.ascx.cs";
                ASP.modules_projects_webui_formrequest_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                // Set only after both static caches are assigned, so a later instance skips the
                // block only when both are filled.
                ASP.modules_projects_webui_formrequest_aspx.@__initialized = true;
            }
            // Runs on every instance, not just the first; the value is in seconds.
            this.Server.ScriptTimeout = 30000000;
        }
        
        /// <summary>
        /// Creates a title with no child, so this tree gives the page no title text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control3() {
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the head with the empty title as its only child; unlike the image and label, the
        /// head is not kept in any field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControl__control2() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            System.Web.UI.HtmlControls.HtmlTitle __ctrl1;
            __ctrl1 = this.@__BuildControl__control3();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// The skin is applied before ImageUrl is set, so the URL set here replaces any image URL
        /// the skin supplies.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Image @__BuildControlImgConstruction() {
            System.Web.UI.WebControls.Image @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Image();
            this.ImgConstruction = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgConstruction";
            @__ctrl.ImageUrl = "~/Images/construction.gif";
            return @__ctrl;
        }
        
        /// <summary>
        /// SkinID must be set before ApplyStyleSheetSkin for the LblStandard skin to be chosen; the
        /// color, bold font and text set afterwards override what that skin assigns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.ForeColor = System.Drawing.Color.Black;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds form1 as a two-row table, with the image in the first cell and the label in the
        /// second; literal markup and controls are added in rendered order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <div>\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 973px; height: 468px\">\r\n            <tr>\r\n                <td  valign=\"top\" align=\"left\" height=\"100px\">\r\n                    "));
            System.Web.UI.WebControls.Image __ctrl1;
            __ctrl1 = this.@__BuildControlImgConstruction();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                 <td  valign=\"top\" align=\"left\" height=\"368px\">\r\n                  "));
            System.Web.UI.WebControls.Label __ctrl2;
            __ctrl2 = this.@__BuildControlLblDetail();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("   \r\n                 </td>\r\n            </tr>\r\n        </table>\r\n       \r\n    </div>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the doctype and html opening, the head, the body opening, the form and the closing
        /// tags; every literal here is an inline string, none read from the string resource.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_projects_webui_formrequest_aspx @__ctrl) {
            this.InitializeCulture();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<!DOCTYPE html PUBLIC \"-//W3C//DTD XHTML 1.0 Transitional//EN\" \"http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd\">\r\n\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead __ctrl1;
            __ctrl1 = this.@__BuildControl__control2();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<body>\r\n    "));
            System.Web.UI.HtmlControls.HtmlForm __ctrl2;
            __ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        /// <summary>
        /// Points at the cached resource, builds the tree and adds the dependencies, in the same
        /// order for each instance.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(ASP.modules_projects_webui_formrequest_aspx.@__stringResource, 0);
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(ASP.modules_projects_webui_formrequest_aspx.@__fileDependencies);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            return -1751528536;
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
