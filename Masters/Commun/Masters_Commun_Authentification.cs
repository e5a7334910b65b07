/*
 * Declares the authentication master page in two layers. Masters_Commun_Authentification holds the
 * control fields and typed Profile and ApplicationInstance accessors.
 * masters_commun_authentification_master derives from it and builds the control tree: html, an
 * HtmlHead holding an empty HtmlTitle, a body literal, and a form. The form wraps resource markup,
 * the single content placeholder and the footer user control. As in the home master, the
 * constructor loads the shared string resource once, and FrameworkInitialize sets the resource
 * pointer before building the tree, because the resource-based literals read from that pointer.
 */
namespace Masters.Commun {
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    /// <summary>
    /// Base for the tree-building class below; its Page_Load is empty, so this master adds no
    /// per-request logic of its own.
    /// </summary>
    public class Masters_Commun_Authentification : System.Web.UI.MasterPage {
        
        /// <summary>
        /// Head1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        /// <summary>
        /// ContentPlaceHolder1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder ContentPlaceHolder1;
        
        /// <summary>
        /// FooterAuthentification1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::ASP.masters_commun_controls_footerauthentification_ascx FooterAuthentification1;
        
        /// <summary>
        /// form1 控件。
        /// </summary>
        /// <remarks>
        /// 自动生成的字段。
        /// 若要进行修改，请将字段声明从设计器文件移到代码隐藏文件。
        /// </remarks>
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Hides MasterPage.Profile with a typed view of Context.Profile; the cast throws if the
        /// current profile is not a ProfileCommon.
        /// </summary>
        protected new global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Hides the base property with the application's global_asax type, cast from
        /// Context.ApplicationInstance.
        /// </summary>
        protected new global::ASP.global_asax ApplicationInstance {
            get {
                return ((global::ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Page_Load 方法
        /// </summary> 
        /// <param name="sender"> 触发该事件的来源 </param>
        /// <param name="e"> 事件参数 </param>
        protected void Page_Load(object sender, System.EventArgs e) {
        }
    }
}
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Builds the run-time control tree for Authentification.master on top of the base class above.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_commun_authentification_master : global::Masters.Commun.Masters_Commun_Authentification {
        
        private ITemplate _Template_ContentPlaceHolder1;
        
        /// <summary>
        /// Per application domain flag: the string resource is read on the first construction only,
        /// and every later instance reuses it.
        /// </summary>
        private static bool __initialized;

        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_commun_authentification_master() {
            // Records which .master file this class stands for; the template source directory is
            // derived from this path.
            this.AppRelativeVirtualPath = "~/Masters/Commun/Authentification.master";
            if ((__initialized == false)) {
                __stringResource = ReadStringResource();
                __initialized = true;
            }
            // Registers the one placeholder name that content pages may fill.
            ContentPlaceHolders.Add("contentplaceholder1");
        }
        
        /// <summary>
        /// TemplateInstance.Single lets the content page treat controls in its template as single
        /// instances.
        /// </summary>
        [TemplateContainer(typeof(MasterPage)), 
         TemplateInstance(TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_ContentPlaceHolder1 {
            get {
                return _Template_ContentPlaceHolder1;
            }
            set {
                _Template_ContentPlaceHolder1 = value;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlTitle @__BuildControl__control2() {
            
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlTitle();

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;

            @__ctrl.ID = "Head1";
            System.Web.UI.HtmlControls.HtmlTitle @__ctrl1 = this.@__BuildControl__control2();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlContentPlaceHolder1() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.ContentPlaceHolder1 = @__ctrl;
            
            @__ctrl.ID = "ContentPlaceHolder1";

            // ContentTemplates is null when no content page applies this master, so the lookup is
            // guarded.
            if ((this.ContentTemplates != null)) {
                this._Template_ContentPlaceHolder1 = ((ITemplate)(this.ContentTemplates["ContentPlaceHolder1"]));
            }
            if ((this._Template_ContentPlaceHolder1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this._Template_ContentPlaceHolder1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                   "));
            }
            
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.masters_commun_controls_footerauthentification_ascx @__BuildControlFooterAuthentification1() {
            ASP.masters_commun_controls_footerauthentification_ascx @__ctrl;
            @__ctrl = new ASP.masters_commun_controls_footerauthentification_ascx();
            this.FooterAuthentification1 = @__ctrl;
            
            @__ctrl.InitializeAsUserControl(this.Page);

            @__ctrl.ID = "FooterAuthentification1";
      
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The two slices are contiguous: the first covers offsets 0 to 1014, and the second
            // starts at 0 + 1015 = 1015, so the placeholder sits exactly between them.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 1015, true));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.@__BuildControlContentPlaceHolder1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(1015, 272, true));
            ASP.masters_commun_controls_footerauthentification_ascx @__ctrl2 = this.@__BuildControlFooterAuthentification1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closing cell, row and table tags follow the footer control.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n  </td>\r\n  </tr>  \r\n  </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.masters_commun_authentification_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<body class=\"ScrollBarColors\" leftmargin=\"0\" topmargin=\"0\" marginwidth=\"0\" marginheight=\"0\" >\r\n"));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first; the resource pointer is set next, and the tree is
            // built last.
            base.FrameworkInitialize();

            // The form's resource-based literals read from this pointer, so it has to be set
            // before __BuildControlTree runs.
            this.SetStringResourcePointer(__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
