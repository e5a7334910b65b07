/*
 * Sets the browser title of edition pages from session state and builds a fixed-size page frame
 * with a header control, one content region and an authentication footer. Page_Load reads the
 * session keys Numtraitement and EditionTreat and fetches labels through
 * BLL.CommunManager.ReferencesGetLabel in the profile culture. The ASP class builds the controls
 * in FrameworkInitialize. It points the page at its string resource, then builds the html element,
 * which holds the head, a resource literal and the form. The form wraps the header, content region
 * and footer, in that order.
 */
namespace Masters.Editions {
    using System;
    using System.Diagnostics;
    using System.Web;
    using System.Web.UI;
    using System.Web.SessionState;
    using System.Web.Profile;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    
    
    public class Masters_Editions_Default : System.Web.UI.MasterPage {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::ASP.masters_editions_controls_header_ascx Header1;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder ContentPlaceHolder1;
        
        protected global::ASP.masters_commun_controls_footerauthentification_ascx FooterAuthentification1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        protected global::System.Web.UI.HtmlControls.HtmlGenericControl Html1;
        
        /// <summary>
        /// Hides the inherited Profile with the request profile cast to ProfileCommon; every label
        /// lookup in Page_Load reads Culture from it, and the cast throws if the configured profile
        /// is of another type.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// The title starts as the bare application title and is only extended when a treatment
        /// code is in session, so pages without one still get a title.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            String sMnuTreatDesc = "";
            String sEditTreatDesc = "";
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // A null or empty code keeps the default title; a non-empty code must hold at least
            // two characters for the Substring calls below.
            if (((this.Session["Numtraitement"] != null) 
                        && (String.IsNullOrEmpty(this.Session["Numtraitement"].ToString()) == false)))
            {
                // The first two characters choose the menu label: a code starting with ED is
                // looked up under the fixed key 06 in MNUMODULE, any other under its own prefix,
                // so "AB12" looks up "AB".
                if ((this.Session["Numtraitement"].ToString().Substring(0, 2).Equals("ED")))
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", "06", "MNUMODULE", Profile.Culture);
                }
                else 
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                }
                // The full code is the key and the session value EditionTreat names the reference
                // group, so EditionTreat has to be set whenever Numtraitement is, since ToString
                // on a null entry throws.
                sEditTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString(), this.Session["EditionTreat"].ToString(), Profile.Culture);
                // With application title T, menu label M and edition label E the result is "T - M
                // : E".
                this.Page.Title = Resources.Messages.PageTitle_LblAppTitle + " - " + sMnuTreatDesc + " : " + sEditTreatDesc;
            }
        }
    }
}
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Builds the Default.master control tree on top of the code-behind class and adds no request
    /// logic of its own.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_editions_default_master : Masters.Editions.Masters_Editions_Default {
        
        /// <summary>
        /// Template supplied by the content page for ContentPlaceHolder1; while null, the region
        /// renders only its default whitespace.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_ContentPlaceHolder1;
        
        /// <summary>
        /// Static, so the string resource is read by the first instance of this type and reused by
        /// every later one in the same application domain.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_editions_default_master() {
            this.AppRelativeVirtualPath = "~/Masters/Editions/Default.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            // Registers the region names a content page may supply templates for; the name here is
            // lower case while the control ID below is ContentPlaceHolder1.
            global::System.Collections.IList ctrls = this.ContentPlaceHolders;
            ctrls.Add("contentplaceholder1");
        }
        
        [System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_ContentPlaceHolder1 {
            get {
                return this.__Template_ContentPlaceHolder1;
            }
            set {
                this.__Template_ContentPlaceHolder1 = value;
            }
        }
        
        /// <summary>
        /// The head's static markup is taken from the string resource at offset 0 with length
        /// 12123, so SetStringResourcePointer must have run before this is called.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlHead @__BuildControlHead1() {
            HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 12123, true));
            return @__ctrl;
        }
        
        /// <summary>
        /// Binds the header user control to the current page before giving it the ID that matches
        /// the Header1 field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.masters_editions_controls_header_ascx @__BuildControlHeader1() {
            ASP.masters_editions_controls_header_ascx @__ctrl;
            @__ctrl = new ASP.masters_editions_controls_header_ascx();
            this.Header1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Header1";
            return @__ctrl;
        }
        
        /// <summary>
        /// Uses the content page's template when one exists, otherwise adds a whitespace literal,
        /// so the region always gets children.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder @__BuildControlContentPlaceHolder1() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.ContentPlaceHolder1 = @__ctrl;
            @__ctrl.ID = "ContentPlaceHolder1";
            // When ContentTemplates is null the field keeps any template stored earlier through
            // the Template_ContentPlaceHolder1 setter.
            if ((this.ContentTemplates != null)) {
                this.__Template_ContentPlaceHolder1 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["ContentPlaceHolder1"]));
            }
            if ((this.__Template_ContentPlaceHolder1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_ContentPlaceHolder1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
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
        
        /// <summary>
        /// The form wraps the visible layout, a 1002 by 594 pixel table placed absolutely at the
        /// top left with header, body and footer rows; children are added in markup order, which is
        /// also their render order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlForm @__BuildControlform1() {
            HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table width=\"1002px\" height=\"594px\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\" s" +
                        "tyle=\"z-index: 100; left: 0px; position: absolute; top: 0px;\">\r\n  <tr> \r\n    <td s" +
                        "tyle=\"height:110px;\">\r\n        "));
            ASP.masters_editions_controls_header_ascx @__ctrl1 = this.@__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("       \r\n    </td>\r\n  </tr>\r\n  <tr> \r\n   <td style=\"height: 459px;width: 1" +
                        "002px\" class=\"Edition_Body\" valign=\"middle\" align=\"left\">\r\n   <div >  \r\n   " +
                        "   "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl2 = this.@__BuildControlContentPlaceHolder1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   </div>\r\n             \r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr" +
                        "> \r\n    <td style=\"height: 28px\">       \r\n        "));
            ASP.masters_commun_controls_footerauthentification_ascx @__ctrl3 = this.@__BuildControlFooterAuthentification1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Here the html element is itself a server control reachable as Html1; it holds the head,
        /// a resource literal at offset 12123 with length 687, the form and the closing body tag,
        /// while its own end tag comes from the control's rendering.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlGenericControl @__BuildControlHtml1() {
            System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlGenericControl("html");
            this.Html1 = @__ctrl;
            @__ctrl.ID = "Html1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(12123, 687, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_editions_default_master @__ctrl) {
            global::System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl1 = this.@__BuildControlHtml1();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first, and the resource pointer is set before the tree is
            // built because the head and html builders read their literal text from it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
