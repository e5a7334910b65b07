/*
 * Sets the title of single-region edition pages from session state and lays out a header row, a
 * body row with one content region inside a centered bordered div, and a footer row. Page_Load
 * extends the title only for a four-character treatment code, with labels fetched in the profile
 * culture. The ASP class builds the tree in FrameworkInitialize. It points at the string resource
 * and emits a literal html tag, the head and a resource literal, then the form holding the header,
 * Cph1 and the footer.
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
    
    
    public class Masters_Editions_SingleColumn : System.Web.UI.MasterPage {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::ASP.masters_editions_controls_header_ascx Header1;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        
        protected global::ASP.masters_editions_controls_footer_ascx Footer1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        /// <summary>
        /// Request profile cast to ProfileCommon, hiding the base member; Page_Load uses its
        /// Culture for every lookup.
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
        /// The title stays the bare application title unless the session holds a suitable treatment
        /// code.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            String sMnuTreatDesc = "";
            String sEditTreatDesc = "";
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // Only a code of exactly four characters passes: "ED12" extends the title, while null,
            // "ED1" or "ED123" keep the default; the length check also guarantees Substring(0, 2)
            // succeeds.
            if (((this.Session["Numtraitement"] != null) 
                        && (this.Session["Numtraitement"].ToString().Length == 4)))
            {
                // An ED prefix maps to menu key 06; any other prefix, such as "AB" from "AB12", is
                // used as the key itself.
                if ((this.Session["Numtraitement"].ToString().Substring(0, 2).Equals("ED")))
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", "06", "MNUMODULE", Profile.Culture);
                }
                else 
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                }
                // EditionTreat names the reference group for the full code and must be in session
                // whenever the guard passes, since ToString on a missing entry throws.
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
    public class masters_editions_singlecolumn_master : Masters.Editions.Masters_Editions_SingleColumn {
        
        private global::System.Web.UI.ITemplate __Template_Cph1;
        
        /// <summary>
        /// Static, so the string resource is read by the first instance only and shared afterwards
        /// within the application domain.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_editions_singlecolumn_master() {
            this.AppRelativeVirtualPath = "~/Masters/Editions/SingleColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            global::System.Collections.IList ctrls = this.ContentPlaceHolders;
            // Registers Cph1 in lower case as the only region a content page may fill.
            ctrls.Add("cph1");
        }
        
        [System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_Cph1 {
            get {
                return this.__Template_Cph1;
            }
            set {
                this.__Template_Cph1 = value;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlHead @__BuildControlHead1() {
            HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The head markup is read from the string resource at offset 38657 with length 12123,
            // so the pointer set in FrameworkInitialize must already be in place.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(38657, 12123, true));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.masters_editions_controls_header_ascx @__BuildControlHeader1() {
            ASP.masters_editions_controls_header_ascx @__ctrl;
            @__ctrl = new ASP.masters_editions_controls_header_ascx();
            this.Header1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Header1";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder @__BuildControlCph1() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph1 = @__ctrl;
            @__ctrl.ID = "Cph1";
            // A null ContentTemplates leaves the template as set through the Template_Cph1 setter;
            // otherwise the content page's entry, possibly null, replaces it.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph1"]));
            }
            // A missing template yields a whitespace literal, so the region always has a child.
            if ((this.__Template_Cph1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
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
        /// The form holds a 1002 by 594 pixel table placed absolutely at the top left; the body
        /// cell centers a div with the Contour_WorkSpace class around Cph1, and children are added
        /// in render order.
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
                        "002px\"  valign=\"middle\" align=\"center\">\r\n   <div class=\"Contour_WorkSpace\">  \r\n" +
                        "      "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl2 = this.@__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   </div>\r\n             \r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr" +
                        "> \r\n    <td style=\"height: 28px\">       \r\n        "));
            ASP.masters_editions_controls_footer_ascx @__ctrl3 = this.@__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// The html tag is literal text here, so there is no server-side html control; a resource
        /// literal at offset 50780 with length 687 lies between the head and the form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_editions_singlecolumn_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<html  >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.@__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(50780, 687, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.@__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first, and the resource pointer is set before the tree is
            // built because the head and the resource literal read from it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
