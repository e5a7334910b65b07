/*
 * Builds the control tree for the call-center default master layout: a server-side html element
 * holding a head, then a form laid out as a fixed-size, absolutely positioned table with a header
 * user control, one content region and an authentication footer user control. FrameworkInitialize
 * points the master at a string resource and then calls __BuildControlTree. That calls
 * __BuildControlHtml1, which calls the head and form builders, and the form builder calls the
 * header, placeholder and footer builders in render order. Each builder stores its control in a
 * field declared on the base class before returning it, so Head1, Header1, ContentPlaceHolder1,
 * FooterAuthentification1, form1 and Html1 are reachable once the tree exists.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    /// <summary>
    /// Instance state is only the placeholder template; the string resource and its flag are
    /// static, so every instance of this master shares one resource block.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_callcenter_default_master : Masters.CallCenter.Masters_CallCenter_Default {
        
        /// <summary>
        /// Template a content page supplies for ContentPlaceHolder1;
        /// __BuildControlContentPlaceHolder1 fills it from ContentTemplates, and it stays null when
        /// no template is provided.
        /// </summary>
        private ITemplate __Template_ContentPlaceHolder1;

        /// <summary>
        /// Set after the first constructor reads the resource, so later instances reuse
        /// __stringResource instead of calling ReadStringResource again.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Resource block handed to each instance by SetStringResourcePointer;
        /// CreateResourceBasedLiteralControl takes slices of it by offset and length.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// Runs before FrameworkInitialize, so the shared resource is loaded and the placeholder
        /// name is registered before any builder asks for a slice or a content template.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_callcenter_default_master() {
            this.AppRelativeVirtualPath = "~/Masters/CallCenter/Default.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            ContentPlaceHolders.Add("contentplaceholder1");
        }

        /// <summary>
        /// __BuildControlContentPlaceHolder1 overwrites this whenever ContentTemplates is not null,
        /// so a value set here only survives tree building when that collection is null.
        /// </summary>
        [TemplateContainer(typeof(System.Web.UI.MasterPage))]
        [TemplateInstance(TemplateInstance.Single)]
        public virtual ITemplate Template_ContentPlaceHolder1 {
            get {
                return this.__Template_ContentPlaceHolder1;
            }
            set {
                this.__Template_ContentPlaceHolder1 = value;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlHead __BuildControlHead1() {
            HtmlHead @__ctrl;
            @__ctrl = new HtmlHead("head");
            this.@Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // All head content is one resource slice at offset 26290 with length 12123; 26290 +
            // 12123 = 38413, exactly where the slice added by __BuildControlHtml1 starts.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(26290, 12123, true));
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_callcenter_controls_header_ascx __BuildControlHeader1() {
            masters_callcenter_controls_header_ascx @__ctrl;
            @__ctrl = new masters_callcenter_controls_header_ascx();
            this.Header1 = @__ctrl;
            // The header is tied to the current Page before it gets its ID and before the form
            // adds it as a child.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Header1";
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder __BuildControlContentPlaceHolder1() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new ContentPlaceHolder();
            this.@ContentPlaceHolder1 = @__ctrl;
            @__ctrl.ID = "ContentPlaceHolder1";
            // Looks up the template by the placeholder's ID; when ContentTemplates is null the
            // lookup is skipped and the field keeps whatever the property last set.
            if ((this.ContentTemplates != null)) {
                this.__Template_ContentPlaceHolder1 = ((ITemplate)(this.ContentTemplates["ContentPlaceHolder1"]));
            }
            // With a template, the content page's controls are instantiated inside the
            // placeholder; without one, the placeholder gets only a whitespace literal, so the
            // workspace area renders empty.
            if ((this.__Template_ContentPlaceHolder1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_ContentPlaceHolder1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new LiteralControl("\r\n      "));
            }
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_commun_controls_footerauthentification_ascx __BuildControlFooterAuthentification1() {
            masters_commun_controls_footerauthentification_ascx @__ctrl;
            @__ctrl = new masters_commun_controls_footerauthentification_ascx();
            this.FooterAuthentification1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "FooterAuthentification1";
            return @__ctrl;
        }

        /// <summary>
        /// The order of AddParsedSubObject calls is the render order: opening table markup, the
        /// header row, the middle row whose workspace div holds the placeholder, an empty row, then
        /// the footer row.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlForm __BuildControlform1() {
            HtmlForm @__ctrl;
            @__ctrl = new HtmlForm();
            this.@form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n<table width=\"1002px\" height=\"594px\" border=\"0\" cellpadding=\"0\" cellspacing" +
                    "=\"0\" style=\"z-index: 100; left: 0px; position: absolute; top: 0px;\">\r\n  <tr> \r\n  " +
                    "  <td style=\"height:110px;\">\r\n        "));
            masters_callcenter_controls_header_ascx @__ctrl1 = this.__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new LiteralControl("       \r\n    </td>\r\n  </tr>\r\n  <tr> \r\n   <td style=\"height: 459px;width: 1002px\"" +
                    "  valign=\"middle\" align=\"center\">\r\n   <div class=\"Contour_WorkSpace\">  \r\n      "));
            ContentPlaceHolder @__ctrl2 = this.__BuildControlContentPlaceHolder1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n   </div>\r\n             \r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> " +
                    "\r\n    <td style=\"height: 28px\">       \r\n        "));
            masters_commun_controls_footerauthentification_ascx @__ctrl3 = this.__BuildControlFooterAuthentification1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Puts a newline, the head, the resource slice at offset 38413 (length 687), the form and
        /// a closing body tag inside a server-side html element, so html here is a control (Html1)
        /// and not literal text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlGenericControl __BuildControlHtml1() {
            System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlGenericControl("html");
            this.@Html1 = @__ctrl;
            @__ctrl.ID = "Html1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n"));
            HtmlHead @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(38413, 687, true));
            HtmlForm @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n</body>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Attaches the html element and a trailing newline directly to the master; nothing else is
        /// added at this level because the html control already holds the whole page.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(masters_callcenter_default_master @__ctrl) {
            System.Web.UI.HtmlControls.HtmlGenericControl @__ctrl1 = this.__BuildControlHtml1();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n"));
        }

        /// <summary>
        /// The resource pointer must be set before __BuildControlTree runs, because the head and
        /// html builders create resource-based literals that read from it; base.FrameworkInitialize
        /// runs first.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
