/*
 * Builds the control tree for the call-center right-double-column master: literal html text around
 * a head and a form whose fixed-size table holds a header user control, two content regions side
 * by side and a footer user control. FrameworkInitialize sets the string resource pointer and
 * calls __BuildControlTree, which adds literals, the head and the form to the master. The form
 * builder calls the header, Cph1, Cph2 and footer builders in render order. Content pages fill the
 * two regions through templates keyed "Cph1" and "Cph2", and each region falls back to a
 * whitespace literal on its own when its template is absent.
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
    /// The two template fields are per instance, one per placeholder; the resource block and its
    /// read-once flag are static and shared by every instance of this master.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_callcenter_rightdoublecolumn_master : Masters.CallCenter.Masters_CallCenter_RightDoubleColumn {
        
        /// <summary>
        /// Template for the left region, filled from ContentTemplates["Cph1"] in __BuildControlCph1
        /// or set through Template_Cph1.
        /// </summary>
        private ITemplate __Template_Cph1;

        /// <summary>
        /// Template for the right region, filled from ContentTemplates["Cph2"] in
        /// __BuildControlCph2 or set through Template_Cph2.
        /// </summary>
        private ITemplate __Template_Cph2;

        /// <summary>
        /// Becomes true after the first constructor reads the resource; later instances skip
        /// ReadStringResource.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Shared resource block that SetStringResourcePointer hands to each instance, and that
        /// CreateResourceBasedLiteralControl slices by offset and length.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// Registers both placeholder names before FrameworkInitialize builds the tree, and reads
        /// the shared string resource only during the first construction.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_callcenter_rightdoublecolumn_master() {
            this.AppRelativeVirtualPath = "~/Masters/CallCenter/RightDoubleColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            ContentPlaceHolders.Add("cph1");
            ContentPlaceHolders.Add("cph2");
        }

        /// <summary>
        /// A value set here survives tree building only when ContentTemplates is null, because
        /// __BuildControlCph1 otherwise overwrites it with the lookup result, which may be null.
        /// </summary>
        [TemplateContainer(typeof(System.Web.UI.MasterPage))]
        [TemplateInstance(TemplateInstance.Single)]
        public virtual ITemplate Template_Cph1 {
            get {
                return this.__Template_Cph1;
            }
            set {
                this.__Template_Cph1 = value;
            }
        }

        /// <summary>
        /// A value set here survives tree building only when ContentTemplates is null, because
        /// __BuildControlCph2 otherwise overwrites it with the lookup result.
        /// </summary>
        [TemplateContainer(typeof(System.Web.UI.MasterPage))]
        [TemplateInstance(TemplateInstance.Single)]
        public virtual ITemplate Template_Cph2 {
            get {
                return this.__Template_Cph2;
            }
            set {
                this.__Template_Cph2 = value;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private HtmlHead __BuildControlHead1() {
            HtmlHead @__ctrl;
            @__ctrl = new HtmlHead("head");
            this.@Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The head slice starts at offset 13145 and has length 12123, so it ends at 25268,
            // which is where the form's first resource slice begins.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(13145, 12123, true));
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_callcenter_controls_header_ascx __BuildControlHeader1() {
            masters_callcenter_controls_header_ascx @__ctrl;
            @__ctrl = new masters_callcenter_controls_header_ascx();
            this.Header1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Header1";
            return @__ctrl;
        }

        /// <summary>
        /// Resolves the left region: a content-page template replaces the field when
        /// ContentTemplates exists, and if no template results, only a whitespace literal is added,
        /// so the region renders empty.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder __BuildControlCph1() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new ContentPlaceHolder();
            this.@Cph1 = @__ctrl;
            @__ctrl.ID = "Cph1";
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((ITemplate)(this.ContentTemplates["Cph1"]));
            }
            if ((this.__Template_Cph1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph1);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }

        /// <summary>
        /// Same steps as __BuildControlCph1 but with its own key and field, so the two regions are
        /// resolved independently, and one can be empty while the other has content.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder __BuildControlCph2() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new ContentPlaceHolder();
            this.@Cph2 = @__ctrl;
            @__ctrl.ID = "Cph2";
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph2 = ((ITemplate)(this.ContentTemplates["Cph2"]));
            }
            if ((this.__Template_Cph2 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph2);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private masters_callcenter_controls_footer_ascx __BuildControlFooter1() {
            masters_callcenter_controls_footer_ascx @__ctrl;
            @__ctrl = new masters_callcenter_controls_footer_ascx();
            this.Footer1 = @__ctrl;
            @__ctrl.InitializeAsUserControl(this.Page);
            @__ctrl.ID = "Footer1";
            return @__ctrl;
        }

        /// <summary>
        /// Render order is the table start, the header, a resource slice, Cph1, a literal that
        /// closes Cph1's cell and opens the 805px-wide right cell, Cph2, the closing markup, then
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
            // Slice at offset 25268 with length 335; 25268 + 335 = 25603, the offset of the slice
            // __BuildControlTree places between the head and the form.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(25268, 335, true));
            ContentPlaceHolder @__ctrl2 = this.__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n            <td style=\"height:450px;width: 805px\"" +
                    "  align=\"left\" valign=\"top\">\r\n                "));
            ContentPlaceHolder @__ctrl3 = this.__BuildControlCph2();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        </tr>\r\n        </table>\r\n   </div>\r\n             " +
                    "\r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> \r\n    <td style=\"height: 28px\">       " +
                    "\r\n        "));
            // This layout uses the call-center footer control, whereas the default master uses the
            // authentication footer.
            masters_callcenter_controls_footer_ascx @__ctrl4 = this.__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// The html element is emitted as literal text here, so there is no Html1 control. The
        /// slice at 25603 with length 687 ends at 26290, which completes the span of the resource
        /// this master uses starting from offset 13145.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(masters_callcenter_rightdoublecolumn_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n\r\n\r\n<html>\r\n"));
            HtmlHead @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(25603, 687, true));
            HtmlForm @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n</body>\r\n</html>"));
        }

        /// <summary>
        /// Sets the resource pointer before building the tree, since __BuildControlHead1,
        /// __BuildControlform1 and __BuildControlTree all create resource-based literals.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
