/*
 * Builds the layout for an administration master page with two content regions placed side by
 * side. The layout is an HTML head, then a form whose fixed-size table holds a header user
 * control, placeholders cph1 and cph2 in adjacent cells, and a footer user control. The
 * constructor reads a string resource once per type and registers both region names.
 * FrameworkInitialize then sets the resource pointer and builds the control tree from the top
 * down. Each placeholder builder independently picks the content page's template or falls back to
 * whitespace. One region can therefore be filled while the other stays empty.
 */
namespace ASP {
    using System;
    using System.Linq;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class masters_administration_rightdoublecolumn_master : global::Masters.Administration.Masters_Administration_RightDoubleColumn {
        
        /// <summary>
        /// Template for cph1, taken from ContentTemplates during the build. It is null when the
        /// content page provides nothing for that region.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph1;
        
        /// <summary>
        /// Template for cph2, filled and checked the same way as cph1 but by its own builder, so
        /// each region is resolved separately.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph2;
        
        /// <summary>
        /// Type-wide flag shared by all instances, so the string resource is read by the first
        /// constructor only.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Markup text shared by every instance. Resource-based literals copy spans of it into the
        /// tree by offset and length.
        /// </summary>
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_administration_rightdoublecolumn_master() {
            // Application-relative virtual path of the markup behind this class.
            this.AppRelativeVirtualPath = "~/Masters/Administration/RightDoubleColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            // Both region names are registered here. A content page can supply one, both or
            // neither.
            ContentPlaceHolders.Add("cph1");
            ContentPlaceHolders.Add("cph2");
        }
        
        /// <summary>
        /// The master page is the container of the cph1 template, and the template is instantiated
        /// once, so its controls exist as single instances. Assigning here is overridden when the
        /// builder finds ContentTemplates present.
        /// </summary>
        [global::System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        [System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_Cph1 {
            get {
                return this.__Template_Cph1;
            }
            set {
                this.__Template_Cph1 = value;
            }
        }
        
        /// <summary>
        /// Same contract as Template_Cph1, for the right-hand region cph2.
        /// </summary>
        [global::System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        [System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_Cph2 {
            get {
                return this.__Template_Cph2;
            }
            set {
                this.__Template_Cph2 = value;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            // The head is kept in Head1 before content is added, so the base class refers to the
            // instance placed in the tree.
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // All inner head markup comes from one resource span, flagged as ASCII-only.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(12810, 12123, true));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::masters_administration_controls_header_ascx @__BuildControlHeader1() {
            global::masters_administration_controls_header_ascx @__ctrl;
            // Stored in Header1 and attached to the current page before receiving its ID. The form
            // builder inserts it into the tree.
            @__ctrl = new global::masters_administration_controls_header_ascx();
            this.Header1 = @__ctrl;
            ((global::System.Web.UI.UserControl)(@__ctrl)).InitializeAsUserControl(this.Page);
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "Header1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlCph1() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph1 = @__ctrl;
            @__ctrl.ID = "Cph1";
            // Only a non-null ContentTemplates triggers the lookup. If it exists but lacks a Cph1
            // entry, the field is reset to null and the default branch runs.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph1"]));
            }
            // With a template, the content page's controls are created inside this placeholder.
            // Otherwise a single whitespace literal is its only child.
            if ((this.__Template_Cph1 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph1);
            }
            else {
                global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlCph2() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph2 = @__ctrl;
            @__ctrl.ID = "Cph2";
            // Same lookup for cph2. For example, a content page that supplies only cph1 leaves
            // this field null, so cph2 renders just whitespace.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph2 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph2"]));
            }
            // Chooses between the content page's controls and the whitespace default for cph2,
            // independently of cph1.
            if ((this.__Template_Cph2 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph2);
            }
            else {
                global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                "));
            }
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::masters_administration_controls_footer_ascx @__BuildControlFooter1() {
            global::masters_administration_controls_footer_ascx @__ctrl;
            // Footer handled like the header: kept in Footer1, bound to the page, given an ID, and
            // returned for the form to add.
            @__ctrl = new global::masters_administration_controls_footer_ascx();
            this.Footer1 = @__ctrl;
            ((global::System.Web.UI.UserControl)(@__ctrl)).InitializeAsUserControl(this.Page);
            ((global::System.Web.UI.Control)(@__ctrl)).ID = "Footer1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlForm @__BuildControlform1() {
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlForm();
            this.form1 = @__ctrl;
            @__ctrl.ID = "form1";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Children are appended in render order: opening table markup, header, a resource
            // span, cph1, cell break, cph2, closing markup, footer, closing markup. The outer
            // table is 1002 by 594 pixels, absolutely placed at the top left, with a 110-pixel
            // header row.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table width=\"1002px\" height=\"594px\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"z-index: 100; left: 0px; position: absolute; top: 0px;\">\r\n  <tr> \r\n    <td style=\"height:110px;\">\r\n        "));
            global::masters_administration_controls_header_ascx @__ctrl1 = this.__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The markup between the header and cph1 is read from the resource instead of being
            // stored inline.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(24933, 335, true));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl2 = this.__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Ends the cph1 cell and opens the cph2 cell in the same row. That cell is 805 pixels
            // wide and 450 high, with its content aligned to the top left.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height:450px;width: 805px\"  align=\"left\" valign=\"top\">\r\n                "));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl3 = this.__BuildControlCph2();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the cph2 cell and the nested table and rows, then opens the 28-pixel footer
            // cell.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        </tr>\r\n        </table>\r\n   </div>\r\n             \r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> \r\n    <td style=\"height: 28px\">       \r\n        "));
            global::masters_administration_controls_footer_ascx @__ctrl4 = this.__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_administration_rightdoublecolumn_master @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Page order: opening html tag, head, a resource span, the form, then closing body and
            // html tags.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n<html>\r\n"));
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The text between the head and the form is read from the resource.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(25268, 687, true));
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base setup first. The resource pointer is then set before the tree is built, because
            // the resource-based literals read through it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
