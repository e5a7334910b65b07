/*
 * Builds an administration master page with one content region inside a fixed layout. The layout
 * is an HTML head, then a form holding a table with a header user control, the cph1 placeholder
 * and a footer user control. The string resource is loaded by the first constructor of the type
 * and reused by later instances. FrameworkInitialize attaches it to the instance and then builds
 * the tree. Each builder returns its control to its parent's builder, so append order is render
 * order.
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
    public class masters_administration_singlecolumn_master : global::Masters.Administration.Masters_Administration_SingleColumn {
        
        /// <summary>
        /// Content template for cph1. It is set from ContentTemplates while the placeholder is
        /// built and is null when the content page gives none.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph1;
        
        /// <summary>
        /// Static flag shared across instances, so only the first constructor reads the resource.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Single block of page markup. Resource-based literals reference spans of it by position
        /// and length.
        /// </summary>
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_administration_singlecolumn_master() {
            // Virtual path of the markup this class renders, relative to the application root.
            this.AppRelativeVirtualPath = "~/Masters/Administration/SingleColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            // Registers cph1 as the only region a content page can fill here.
            ContentPlaceHolders.Add("cph1");
        }
        
        /// <summary>
        /// Single-instance template contained by the master page. The accessors wrap the field,
        /// which the cph1 builder overwrites when ContentTemplates is present.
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
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlHead("head");
            // Head1 refers to this head before its content is attached, so the base class sees the
            // instance that ends up in the tree.
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The head's inner markup is one ASCII-only span of the resource.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(52233, 12118, true));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::masters_administration_controls_header_ascx @__BuildControlHeader1() {
            global::masters_administration_controls_header_ascx @__ctrl;
            // The header control is saved in Header1 and bound to the current page before its ID
            // is set. The form builder places it.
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
            // A null ContentTemplates leaves the field as set through Template_Cph1. A present
            // collection without a Cph1 entry sets it to null.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph1"]));
            }
            // A template present means the content page's controls fill the placeholder. Otherwise
            // only whitespace is added.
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
        private global::masters_administration_controls_footer_ascx @__BuildControlFooter1() {
            global::masters_administration_controls_footer_ascx @__ctrl;
            // Footer built the same way as the header: saved in Footer1, bound to the page, given
            // its ID.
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
            // Render order of the form's children: opening table markup, header, a resource span,
            // cph1, closing markup, footer, closing markup. The table is 1002 by 594 pixels at the
            // top left with a 110-pixel header row.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table width=\"1002px\" height=\"594px\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"z-index: 100; left: 0px; position: absolute; top: 0px;\">\r\n  <tr> \r\n    <td style=\"height:110px;\">\r\n        "));
            global::masters_administration_controls_header_ascx @__ctrl1 = this.__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The markup from the header up to cph1 is taken from the resource.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(64351, 330, true));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl2 = this.__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes the content cell and the surrounding rows and table, then opens the 28-pixel
            // footer cell.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n        </table>\r\n   </div>\r\n             \r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> \r\n    <td style=\"height: 28px\">       \r\n        "));
            global::masters_administration_controls_footer_ascx @__ctrl3 = this.__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_administration_singlecolumn_master @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Top level: opening html tag, head, a resource span, the form, then closing body and
            // html tags.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n<html  >\r\n"));
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The markup between the head and the form is read from the resource.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(64681, 689, true));
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base runs first. The resource pointer must precede the tree build, since every
            // resource-based literal depends on it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
