/*
 * Builds the home master page's server control tree at run time. The constructor loads the shared
 * string resource once and registers the single content placeholder. FrameworkInitialize points
 * the page at that resource, then calls __BuildControlTree. The tree builder adds the head and the
 * form between literal markup. The form builder creates the content placeholder, six module
 * ImageButtons, the Anthem.ImageButton used for logging out and the footer user control; each is
 * stored in a field declared in Masters_Commun_Home, and each button's Click is bound to a handler
 * there. Children are appended in document order, so the order of AddParsedSubObject calls is the
 * order of the rendered HTML.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.SessionState;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Derives from Masters_Commun_Home, so the fields assigned and the Click handlers bound below
    /// are the ones declared in that class; this class only assembles the tree and exposes the
    /// content template.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_commun_home_master : global::Masters.Commun.Masters_Commun_Home {
        
        /// <summary>
        /// Holds the template a content page supplies for ContentPlaceHolder1; it is filled from
        /// ContentTemplates when the placeholder is built, and stays null when no content page
        /// provides one.
        /// </summary>
        private ITemplate _Template_ContentPlaceHolder1;
        
        /// <summary>
        /// Static, so it is shared by every instance in the application domain; it turns true once
        /// __stringResource has been read, and later constructions skip the read.
        /// </summary>
        private static bool __initialized;

        /// <summary>
        /// Static markup buffer that CreateResourceBasedLiteralControl slices by offset and length;
        /// FrameworkInitialize hands it to the page before any slice is taken.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_commun_home_master() {
            // Records the virtual path of the .master file this class builds; the control's
            // template source directory is derived from it.
            this.AppRelativeVirtualPath = "~/Masters/Commun/Home.master";
            if ((__initialized == false)) {
                __stringResource = ReadStringResource();
                __initialized = true;
            }
            // Registers the placeholder name so that a content page's Content control with that ID
            // can supply a template for it.
            ContentPlaceHolders.Add("contentplaceholder1");
        }
        
        /// <summary>
        /// TemplateInstance.Single declares that the template is instantiated once, which lets the
        /// content page reach controls inside it as single instances.
        /// </summary>
        [TemplateInstance(TemplateInstance.Single), 
         TemplateContainer(typeof(MasterPage))]
        public virtual System.Web.UI.ITemplate Template_ContentPlaceHolder1 {
            get {
                return _Template_ContentPlaceHolder1;
            }
            set {
                _Template_ContentPlaceHolder1 = value;
            }
        }
        
        /// <summary>
        /// Creates the head element as an HtmlHead and keeps it in Head1 so code can reach it; its
        /// whole content is one block of static markup from the string resource.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;

            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The arguments are an offset and a length within the string resource; the final true
            // marks that slice as ASCII-only.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(1287, 1052, true));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the placeholder and fills it either with the content page's template or, when
        /// there is none, with the default whitespace from the master file.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlContentPlaceHolder1() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.ContentPlaceHolder1 = @__ctrl;

            @__ctrl.ID = "ContentPlaceHolder1";

            // ContentTemplates is null when no content page applies this master, so the lookup is
            // guarded; a content page without a matching Content control leaves the field null as
            // well.
            if ((this.ContentTemplates != null)) {
                this._Template_ContentPlaceHolder1 = ((ITemplate)(this.ContentTemplates["ContentPlaceHolder1"]));
            }
            if ((this._Template_ContentPlaceHolder1 != null)) {
                // Instantiates the content page's controls inside the placeholder, so they become
                // children of this master's form.
                this.InstantiateInContentPlaceHolder(@__ctrl, this._Template_ContentPlaceHolder1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                  "));
            }            
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the parameters module button; each module button below follows the same steps
        /// with its own skin, ID and handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnParameters() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnParameters = @__ctrl;

            // SkinID has to be set before ApplyStyleSheetSkin, which looks that skin up in the
            // page's style sheet theme; ID and the Click handler are set afterwards.
            @__ctrl.SkinID = "ImgBtnParameter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnParameters";
            // Binds to ImgBtnParameters_Click in Masters_Commun_Home, which redirects to the
            // parameters default page.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnParameters_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnAdministration() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnAdministration = @__ctrl;

            @__ctrl.SkinID = "ImgBtnAdministration";
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnAdministration";
            // Binds to ImgBtnAdministration_Click, which redirects to the administration default
            // page.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnAdministration_Click);
            
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnProjects() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnProjects = @__ctrl;

            @__ctrl.SkinID = "ImgBtnProject";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            
            @__ctrl.ID = "ImgBtnProjects";
            // Binds to ImgBtnProjects_Click, which redirects to the projects default page.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnProjects_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCallCenter() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCallCenter = @__ctrl;

            @__ctrl.SkinID = "ImgBtnCallCenter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            
            @__ctrl.ID = "ImgBtnCallCenter";
            // Binds to ImgBtnCallCenter_Click, whose target page lies under the Projects module
            // folder.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCallCenter_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnEditions() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnEditions = @__ctrl;

            @__ctrl.SkinID = "ImgBtnEditions";
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnEditions";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEditions_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnInterfaces() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnInterfaces = @__ctrl;

            @__ctrl.SkinID = "ImgBtnInterfaces";
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnInterfaces";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnInterfaces_Click);

            return @__ctrl;
        }
        
        /// <summary>
        /// The logout button uses Anthem.ImageButton instead of the standard ImageButton, but it is
        /// skinned and wired the same way; its click runs ImgBtnHomeDeconnexion_Click, which signs
        /// the user out.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnHomeDeconnexion() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnHomeDeconnexion = @__ctrl;
            
            @__ctrl.SkinID = "ImgBtnHomeDeconnexion";
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnHomeDeconnexion";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnHomeDeconnexion_Click);
            
            return @__ctrl;
        }
        
        /// <summary>
        /// The footer user control is constructed directly instead of through LoadControl, so
        /// InitializeAsUserControl has to attach it to the hosting page before it joins the tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.masters_commun_controls_footerauthentification_ascx @__BuildControlFooterAuthentification1() {
            ASP.masters_commun_controls_footerauthentification_ascx @__ctrl;
            @__ctrl = new ASP.masters_commun_controls_footerauthentification_ascx();
            this.FooterAuthentification1 = @__ctrl;

            @__ctrl.InitializeAsUserControl(this.Page);

            @__ctrl.ID = "FooterAuthentification1";

            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the server form that holds the placeholder, the module buttons, the logout button
        /// and the footer, interleaved with literal table markup in render order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            
            @__ctrl.ID = "form1";

            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(2339, 815, true));
            // The placeholder is added before the module buttons, so the content page's markup
            // precedes the button bar in the rendered HTML.
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.@__BuildControlContentPlaceHolder1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(3154, 316, true));
            System.Web.UI.WebControls.ImageButton @__ctrl2 = this.@__BuildControlImgBtnParameters();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Each of these literals closes the table cell of the previous button and opens a
            // 77px-wide cell for the next one.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                  \r\n                  </td>\r\n                  <td width=\"77px\">\r\n                  "));
            System.Web.UI.WebControls.ImageButton @__ctrl3 = this.@__BuildControlImgBtnAdministration();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                  \r\n                  </td>\r\n                  <td width=\"77px\"> \r\n                  "));
            System.Web.UI.WebControls.ImageButton @__ctrl4 = this.@__BuildControlImgBtnProjects();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                 \r\n                  </td>\r\n                  <td width=\"77px\">\r\n                  "));
            System.Web.UI.WebControls.ImageButton @__ctrl5 = this.@__BuildControlImgBtnCallCenter();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                  \r\n                  </td>\r\n                  <td width=\"77px\"> \r\n                  "));
            System.Web.UI.WebControls.ImageButton @__ctrl6 = this.@__BuildControlImgBtnEditions();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                 \r\n                  </td>\r\n                  <td width=\"77px\">\r\n                  "));
            System.Web.UI.WebControls.ImageButton @__ctrl7 = this.@__BuildControlImgBtnInterfaces();
            @__parser.AddParsedSubObject(@__ctrl7);
            // The next two resource slices surround the logout button and the footer control.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(3470, 267, true));
            Anthem.ImageButton @__ctrl8 = this.@__BuildControlImgBtnHomeDeconnexion();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(3737, 292, true));
            ASP.masters_commun_controls_footerauthentification_ascx @__ctrl9 = this.@__BuildControlFooterAuthentification1();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n  </td>\r\n  </tr>  \r\n  </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.masters_commun_home_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\">\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(4029, 752, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first; only then are the resource pointer set and the
            // tree built on this instance.
            base.FrameworkInitialize();

            // This has to precede __BuildControlTree, because every
            // CreateResourceBasedLiteralControl call reads from the pointer set here.
            this.SetStringResourcePointer(__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
