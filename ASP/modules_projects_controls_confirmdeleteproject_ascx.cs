/*
 * Builds the visual tree of a confirm-delete-project user control on top of its base class. The
 * tree is an HTML table holding a message label, a bold password caption with a masked password
 * box, and validate and cancel image buttons. Each builder method creates one control, stores it
 * in the matching inherited field, applies the page's skin and then sets its own properties. The
 * buttons' click events are routed to handlers on the base class. A string resource is read once
 * into static state and handed to each instance in FrameworkInitialize before the tree is built.
 */
namespace ASP {
    using System.Drawing;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_confirmdeleteproject_ascx : Modules.Projects.Controls.Modules_Projects_Controls_ConfirmDeleteProject {
        
        /// <summary>
        /// Static flag, shared by every instance, so the string resource is read only on the first
        /// construction in the application domain.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the resource returned by ReadStringResource; FrameworkInitialize passes it to each
        /// instance with offset 0.
        /// </summary>
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_confirmdeleteproject_ascx() {
            // The app-relative path is set on each instance, before the one-time resource read
            // that follows.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ConfirmDeleteProject.ascx";
            if ((global::ASP.modules_projects_controls_confirmdeleteproject_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_confirmdeleteproject_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_confirmdeleteproject_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the message label with empty text and stores it in LblMsg, so base-class code
        /// can write into it later.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblMsg() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblMsg = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            // The skin is applied after SkinID is set and before ID and Text, so the values
            // assigned afterwards override any the skin supplies.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblMsg";
            // Anthem setting that marks the label to be refreshed in the browser after a callback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the bold, initially empty caption shown beside the password box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblPwd() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblPwd = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPwd";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// No SkinID is set here, so ApplyStyleSheetSkin can only apply the theme's default TextBox
        /// skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.TextBox @__BuildControlTxtPwd() {
            Anthem.TextBox @__ctrl;
            @__ctrl = new Anthem.TextBox();
            this.TxtPwd = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPwd";
            @__ctrl.AutoUpdateAfterCallBack = true;
            // Password mode masks input, and ASP.NET does not render the typed value back into the
            // page.
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnValidate() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnValidate = @__ctrl;
            @__ctrl.SkinID = "ImgBtnValidateWhite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnValidate";
            // Clicking runs the inherited ImgBtnValidate_Click handler.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnValidate_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnCancel() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCancelWhite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            // Clicking runs the inherited ImgBtnCancel_Click handler.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_projects_controls_confirmdeleteproject_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Children render in the order they are added, so literal HTML and controls must
            // alternate exactly as the table markup is laid out.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""width: 338px; height: 210px"">
    <tr>
        <td colspan=""3"" style=""height: 80px"">
            "));
            Anthem.Label @__ctrl1 = this.@__BuildControlLblMsg();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
    </tr>
    <tr>
        <td align=""center"" colspan=""3"" style=""height: 20px"" valign=""bottom"">
            "));
            System.Web.UI.WebControls.Label @__ctrl2 = this.@__BuildControlLblPwd();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.TextBox @__ctrl3 = this.@__BuildControlTxtPwd();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
    </tr>
    <tr>
        <td align=""center"" colspan=""3"" valign=""middle"">
            <br />
            <hr style=""width: 100%; height: 4px; background-color: black"" />
            "));
            Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnValidate();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
            "));
            Anthem.ImageButton @__ctrl5 = this.@__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
    </tr>
</table>
"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The string resource pointer must be in place before the tree is built.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_confirmdeleteproject_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
