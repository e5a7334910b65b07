/*
 * Builds a three-column page layout whose content pages fill three placeholders. The constructor
 * registers the placeholder names and loads a string resource once per process.
 * FrameworkInitialize then points the page at that resource and builds the control tree: a head,
 * then a form holding a table with a header control, a spacer image, the three placeholders and a
 * footer control, interleaved with literal markup. Each builder method stores its control in the
 * matching inherited field before returning it, so code in the base class can reach these controls
 * after initialization.
 */
namespace ASP {
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_editions_thirdcolumn_master : Masters.Editions.Masters_Editions_ThirdColumn {
        
        /// <summary>
        /// Holds the content template for the first placeholder. It is filled either through
        /// Template_Cph1's setter or from ContentTemplates when the placeholder is built. A null
        /// value makes the placeholder render only whitespace.
        /// </summary>
        private System.Web.UI.ITemplate __Template_Cph1;
        
        private System.Web.UI.ITemplate __Template_Cph2;
        
        private System.Web.UI.ITemplate __Template_Cph3;
        
        /// <summary>
        /// Static, so it is shared by every instance. Once the first constructor has read the
        /// resource, later instances reuse __stringResource instead of reading it again.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// The resource object handed to SetStringResourcePointer in FrameworkInitialize. Every
        /// CreateResourceBasedLiteralControl call in this class reads its markup from it.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_editions_thirdcolumn_master() {
            this.AppRelativeVirtualPath = "~/Masters/Editions/ThirdColumn.master";
            // This runs in the constructor, so the resource is present before any instance reaches
            // FrameworkInitialize, which depends on it.
            if ((__initialized == false)) {
                __stringResource = this.ReadStringResource();
                __initialized = true;
            }
            // Registers the names content pages may target. Without a registered name, a content
            // page has nowhere to put its content.
            this.ContentPlaceHolders.Add("cph1");
            this.ContentPlaceHolders.Add("cph2");
            this.ContentPlaceHolders.Add("cph3");
        }

        #line default
        #line hidden

        /// <summary>
        /// TemplateInstance.Single marks the template as instantiated only once per page.
        /// TemplateContainer names MasterPage as the container type for binding expressions inside
        /// the template.
        /// </summary>
        [System.Web.UI.TemplateContainerAttribute(typeof(System.Web.UI.MasterPage))]
        [System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_Cph1 {
            get {
                return this.__Template_Cph1;
            }
            set {
                this.__Template_Cph1 = value;
            }
        }

        #line default
        #line hidden

        [System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single)]
        [System.Web.UI.TemplateContainerAttribute(typeof(System.Web.UI.MasterPage))]
        public virtual System.Web.UI.ITemplate Template_Cph2 {
            get {
                return this.__Template_Cph2;
            }
            set {
                this.__Template_Cph2 = value;
            }
        }

        #line default
        #line hidden

        [System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single)]
        [System.Web.UI.TemplateContainerAttribute(typeof(System.Web.UI.MasterPage))]
        public virtual System.Web.UI.ITemplate Template_Cph3 {
            get {
                return this.__Template_Cph3;
            }
            set {
                this.__Template_Cph3 = value;
            }
        }

        #line default
        #line hidden
        
        /// <summary>
        /// Creates the head element and stores it in Head1. All of its inner markup is a single
        /// literal drawn from the shared string resource.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlHead __BuildControlHead1() {
            System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(25600, 12123, true));
            return @__ctrl;
        }
        
        #line default
        #line hidden

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_editions_controls_header_ascx __BuildControlHeader1() {
            masters_editions_controls_header_ascx @__ctrl;
            @__ctrl = new masters_editions_controls_header_ascx();
            this.Header1 = @__ctrl;
            // The user control is tied to the hosting page before its ID is set, so it belongs to
            // that page when it is added to the tree.
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Header1";
            return @__ctrl;
        }

        #line default
        #line hidden

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Image __BuildControlImgBarre() {
            System.Web.UI.WebControls.Image @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Image();
            this.ImgBarre = @__ctrl;
            // The page's stylesheet skin is applied first, so the explicit size, colour, border
            // and alignment values set below take precedence over the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBarre";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(483D, System.Web.UI.WebControls.UnitType.Pixel);
            // The 12-pixel width matches the 12px table cell that form1 places around this image.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(12D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.BackColor = System.Drawing.Color.Transparent;
            @__ctrl.BorderColor = System.Drawing.Color.Transparent;
            @__ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None;
            @__ctrl.ImageAlign = System.Web.UI.WebControls.ImageAlign.Top;
            return @__ctrl;
        }

        #line default
        #line hidden

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ContentPlaceHolder __BuildControlCph1() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph1 = @__ctrl;
            @__ctrl.ID = "Cph1";
            // ContentTemplates is null when no content page supplies templates, and then any
            // template set through Template_Cph1 is kept. When it is non-null, a missing "Cph1"
            // key assigns null and replaces that value.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((System.Web.UI.ITemplate)(this.ContentTemplates["Cph1"]));
            }
            // With a template, its controls are created inside the placeholder. Without one, the
            // placeholder gets only a newline and spaces. For example, a content page that
            // supplies nothing for Cph1 leaves this column blank.
            if ((this.__Template_Cph1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }

        #line default
        #line hidden

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ContentPlaceHolder __BuildControlCph2() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph2 = @__ctrl;
            @__ctrl.ID = "Cph2";
            // Works the same way as for Cph1, using the "Cph2" key and __Template_Cph2.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph2 = ((System.Web.UI.ITemplate)(this.ContentTemplates["Cph2"]));
            }
            if ((this.__Template_Cph2 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph2);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }

        #line default
        #line hidden

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ContentPlaceHolder __BuildControlCph3() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph3 = @__ctrl;
            @__ctrl.ID = "Cph3";
            // Works the same way as for Cph1, using the "Cph3" key and __Template_Cph3.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph3 = ((System.Web.UI.ITemplate)(this.ContentTemplates["Cph3"]));
            }
            if ((this.__Template_Cph3 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph3);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }

        #line default
        #line hidden

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_editions_controls_footer_ascx __BuildControlFooter1() {
            masters_editions_controls_footer_ascx @__ctrl;
            @__ctrl = new masters_editions_controls_footer_ascx();
            this.Footer1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Footer1";
            return @__ctrl;
        }

        #line default
        #line hidden
        
        /// <summary>
        /// The order of the AddParsedSubObject calls is the render order, so the literals and
        /// controls below must stay interleaved as they are or the table markup breaks. The middle
        /// row holds cells 12, 201, 600 and 189 pixels wide, adding up to 1002 pixels, and the
        /// footer cell spans all four columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.HtmlControls.HtmlForm __BuildControlform1() {
            System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The opening markup before the header comes from the shared resource and requires
            // SetStringResourcePointer to have run already.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(37723, 271, true));
            masters_editions_controls_header_ascx @__ctrl1;
            @__ctrl1 = this.__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n        <tr>\r\n            <td style=\"heigh" +
                    "t:481px;width: 12px\">\r\n             "));
            System.Web.UI.WebControls.Image @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBarre();
            @__parser.AddParsedSubObject(@__ctrl2);
            // The first placeholder's cell is right-aligned, while the two cells that follow are
            // left-aligned.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height:481px;width: 201px\"  alig" +
                    "n=\"right\" valign=\"top\">\r\n                "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl3;
            @__ctrl3 = this.__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height:481px;width: 600px\" alig" +
                    "n=\"left\"  valign=\"top\">\r\n                "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl4;
            @__ctrl4 = this.__BuildControlCph2();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height:481px;width: 189px\" alig" +
                    "n=\"left\"  valign=\"top\">\r\n                "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl5;
            @__ctrl5 = this.__BuildControlCph3();
            @__parser.AddParsedSubObject(@__ctrl5);
            // colspan 4 matches the four cells of the row above, so the footer spans the full
            // 1002-pixel width.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"4\" " +
                    "style=\"height:27px\">\r\n                "));
            masters_editions_controls_footer_ascx @__ctrl6;
            @__ctrl6 = this.__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        #line default
        #line hidden

        /// <summary>
        /// Fills the page object itself in document order: an opening html literal, the head, a
        /// resource-based literal, the form and the closing tags. Each child is added through
        /// IParserAccessor, just as the form adds its own children.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(masters_editions_thirdcolumn_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n<html  >\r\n"));
            System.Web.UI.HtmlControls.HtmlHead @__ctrl1;
            @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Markup between the head and the form is read from the shared resource. It cannot be
            // taken from the resource before FrameworkInitialize has set the pointer.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(37994, 663, true));
            System.Web.UI.HtmlControls.HtmlForm @__ctrl2;
            @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }

        #line default
        #line hidden

        /// <summary>
        /// Runs the steps in a required order: base initialization, then the resource pointer, then
        /// the tree. Building the tree before the pointer is set would leave the resource-based
        /// literals with nothing to read.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
