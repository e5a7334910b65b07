/*
 * Sets the title of edition pages from session state and lays out a header row, a three-cell
 * middle row and a footer row. The middle row holds an image strip and the two content regions
 * Cph1 and Cph2. Page_Load builds the title from Numtraitement and EditionTreat, with labels
 * fetched in the profile culture. The ASP class builds the tree in FrameworkInitialize: a literal
 * opening html tag, the head, a resource literal and the form. The form holds the header, image,
 * both regions and the footer, in that order.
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
    
    
    public class Masters_Editions_DoubleColumn : System.Web.UI.MasterPage {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::ASP.masters_editions_controls_header_ascx Header1;
        
        protected global::System.Web.UI.WebControls.Image ImgBarre;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph2;
        
        protected global::ASP.masters_editions_controls_footer_ascx Footer1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Request profile cast to ProfileCommon, hiding the inherited member; Page_Load takes
        /// Culture from it for each lookup, and the cast throws if the profile is of another type.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Current application instance cast to the global_asax type, hiding the inherited untyped
        /// member.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Falls back to the bare application title unless a treatment code is stored in session.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            String sMnuTreatDesc = "";
            String sEditTreatDesc = "";
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // Only a null code is filtered out here, so any stored code must hold at least two
            // characters for the Substring calls below.
            if ((this.Session["Numtraitement"] != null))
            {
                // A code beginning with ED takes its menu label from key 06, any other from its
                // own two-character prefix; "ED01" looks up 06 and "XY01" looks up XY.
                if ((this.Session["Numtraitement"].ToString().Substring(0, 2).Equals("ED")))
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", "06", "MNUMODULE", Profile.Culture);
                }
                else 
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                }
                // EditionTreat names the reference group for the full code and must be in session
                // whenever Numtraitement is, since ToString on a missing entry throws.
                sEditTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString(), this.Session["EditionTreat"].ToString(), Profile.Culture);
                // Produces "application title - menu label : edition label".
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
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_editions_doublecolumn_master : Masters.Editions.Masters_Editions_DoubleColumn {
        
        /// <summary>
        /// Content page template for Cph1; null means the region shows only its default whitespace.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph1;

        /// <summary>
        /// Content page template for Cph2, resolved independently of Cph1, so a page may fill
        /// either region, both or neither.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph2;

        /// <summary>
        /// Static, so the string resource is read once per application domain and shared by all
        /// instances of this master.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_editions_doublecolumn_master() {
            this.AppRelativeVirtualPath = "~/Masters/Editions/DoubleColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            // Both region names are registered so a content page can supply a template for each
            // one.
            global::System.Collections.IList ctrls = this.ContentPlaceHolders;
            ctrls.Add("cph1");
            ctrls.Add("cph2");
        }
        
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        [System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        public virtual global::System.Web.UI.ITemplate Template_Cph1 {
            get {
                return this.__Template_Cph1;
            }
            set {
                this.__Template_Cph1 = value;
            }
        }
        
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        [System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        public virtual global::System.Web.UI.ITemplate Template_Cph2 {
            get {
                return this.__Template_Cph2;
            }
            set {
                this.__Template_Cph2 = value;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlHead @__BuildControlHead1() {
            HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The head markup comes from the string resource at offset 12810 with length 12123,
            // which requires the resource pointer set in FrameworkInitialize.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(12810, 12123, true));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.masters_editions_controls_header_ascx @__BuildControlHeader1() {
            ASP.masters_editions_controls_header_ascx @__ctrl;
            @__ctrl = new ASP.masters_editions_controls_header_ascx();
            this.Header1 = @__ctrl;
            // The header is bound to the current page before its ID is set to match the Header1
            // field.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Header1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Image @__BuildControlImgBarre() {
            Image @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Image();
            this.ImgBarre = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBarre";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Pixel(483);
            @__ctrl.BackColor = System.Drawing.Color.Transparent;
            @__ctrl.BorderColor = System.Drawing.Color.Transparent;
            @__ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None;
            @__ctrl.ImageAlign = System.Web.UI.WebControls.ImageAlign.Top;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder @__BuildControlCph1() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph1 = @__ctrl;
            @__ctrl.ID = "Cph1";
            // If ContentTemplates is null, the template keeps any value stored earlier through the
            // Template_Cph1 setter.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph1"]));
            }
            // Without a template the region receives a whitespace literal so it is never left
            // without children.
            if ((this.__Template_Cph1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            }
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder @__BuildControlCph2() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph2 = @__ctrl;
            @__ctrl.ID = "Cph2";
            // Cph2 looks up its own key, so a missing Cph2 template does not affect Cph1.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph2 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph2"]));
            }
            if ((this.__Template_Cph2 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph2);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          "));
            }
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.masters_editions_controls_footer_ascx @__BuildControlFooter1() {
            ASP.masters_editions_controls_footer_ascx @__ctrl;
            @__ctrl = new ASP.masters_editions_controls_footer_ascx();
            this.Footer1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Footer1";
            return @__ctrl;
        }
        
        /// <summary>
        /// The form holds a 1002 pixel table whose middle row splits into 12, 801 and 189 pixel
        /// cells (12 + 801 + 189 = 1002). These hold the image strip, Cph1 aligned right and Cph2.
        /// The header and footer cells span all three columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlForm @__BuildControlform1() {
            HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table width=\"1002px\" height=\"594px\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\" " +
                        "\r\n style=\"z-index: 100; left: 0px; position: absolute; top: 0px;margin:0px\" clas" +
                        "s=\"MiddleBody\">\r\n  <tr> \r\n    <td style=\"height:84px;margin:0px\" colspan=\"3\">\r" +
                        "\n        "));
            ASP.masters_editions_controls_header_ascx @__ctrl1 = this.@__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   \r\n    </td>\r\n  </tr>\r\n  <tr> \r\n   <td style=\"height: 483px;width" +
                        ": 12px;margin:0px;\">\r\n       "));
            System.Web.UI.WebControls.Image @__ctrl2 = this.@__BuildControlImgBarre();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   </td>\r\n   <td  style=\" height: 483px;width:801px;margin:0px\" valign=\"to" +
                        "p\" align=\"right\">\r\n        "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl3 = this.@__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   </td>\r\n   <td  style=\"height: 483px;width: 189px;margin:0px\" valign" +
                        "=\"top\">\r\n          "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl4 = this.@__BuildControlCph2();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n  </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> \r\n    <td colspan=\"3\" s" +
                        "tyle=\"height: 27px;margin:0px\">\r\n        "));
            ASP.masters_editions_controls_footer_ascx @__ctrl5 = this.@__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// The html element is written as literal text, not a server control, so this layout has no
        /// Html1 field; a resource literal at offset 24933 with length 667 sits between the head
        /// and the form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_editions_doublecolumn_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<html>\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(24933, 667, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization comes first; the resource pointer must be set before the tree is
            // built because the head and the resource literal read from it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
