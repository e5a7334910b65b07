/*
 * Builds the control tree for the call-center single-column master: literal html text around a
 * head and a form whose fixed-size table holds a header user control, one content region and a
 * footer user control. FrameworkInitialize sets the string resource pointer and calls
 * __BuildControlTree. That adds the head and form, and the form builder calls the header,
 * placeholder and footer builders in render order. Literal markup comes partly from inline strings
 * and partly from three resource slices that sit end to end, starting at offset 0.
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
    /// Only the placeholder template is instance state; the resource block and its read-once flag
    /// are static and shared across instances.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_callcenter_singlecolumn_master : Masters.CallCenter.Masters_CallCenter_SingleColumn {
        
        /// <summary>
        /// Template a content page supplies for ContentPlaceHolder1; it is set from
        /// ContentTemplates while the placeholder is built, or through
        /// Template_ContentPlaceHolder1.
        /// </summary>
        private ITemplate __Template_ContentPlaceHolder1;

        /// <summary>
        /// Guards the one-time ReadStringResource call so later instances reuse the static block.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Block that each instance receives through SetStringResourcePointer and that
        /// resource-based literals slice by offset and length.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// Loads the shared resource on first construction and registers the placeholder name; both
        /// must happen before FrameworkInitialize builds the tree.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_callcenter_singlecolumn_master() {
            this.AppRelativeVirtualPath = "~/Masters/CallCenter/SingleColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            ContentPlaceHolders.Add("contentplaceholder1");
        }

        /// <summary>
        /// Overwritten during __BuildControlContentPlaceHolder1 whenever ContentTemplates is not
        /// null, so a value set here only survives when that collection is null.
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
            // The first slice of the resource: offset 0, length 12125, ending at 12125, where the
            // slice in __BuildControlform1 starts.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 12125, true));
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

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ContentPlaceHolder __BuildControlContentPlaceHolder1() {
            ContentPlaceHolder @__ctrl;
            @__ctrl = new ContentPlaceHolder();
            this.@ContentPlaceHolder1 = @__ctrl;
            // When ContentTemplates is null the lookup is skipped; if the template is still null
            // afterwards, the placeholder holds only a whitespace literal and renders empty.
            @__ctrl.ID = "ContentPlaceHolder1";
            if ((this.ContentTemplates != null)) {
                this.__Template_ContentPlaceHolder1 = ((ITemplate)(this.ContentTemplates["ContentPlaceHolder1"]));
            }
            if ((this.__Template_ContentPlaceHolder1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_ContentPlaceHolder1);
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
        /// Render order is the table start, the header, a resource slice, the placeholder, the
        /// closing markup for its cell and table, then the footer row.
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
            // Slice at offset 12125 with length 332; 12125 + 332 = 12457, the offset used next in
            // __BuildControlTree.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(12125, 332, true));
            ContentPlaceHolder @__ctrl2 = this.__BuildControlContentPlaceHolder1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n        </table>\r\n   </div>\r\n             " +
                    "\r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> \r\n    <td style=\"height: 28px\">       " +
                    "\r\n        "));
            masters_callcenter_controls_footer_ascx @__ctrl3 = this.__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Emits html as literal text around the head and form. The slice at 12457 with length 688
        /// ends at 13145, so the three slices together cover offsets 0 to 13145 without gaps.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(masters_callcenter_singlecolumn_master @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n\r\n<html>\r\n"));
            HtmlHead @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(12457, 688, true));
            HtmlForm @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n</body>\r\n</html>"));
        }

        /// <summary>
        /// The resource pointer has to be in place before __BuildControlTree, because all three
        /// resource-based literals read from it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
