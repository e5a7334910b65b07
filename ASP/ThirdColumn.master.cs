/*
 * Builds an administration master page with three content regions. The page is an HTML head, then
 * a form whose fixed-size table holds a header user control, placeholder cph1, then cph2 and cph3
 * in adjacent cells of one row, and a footer user control. The first constructor of the type reads
 * the string resource, and every constructor registers the three region names. FrameworkInitialize
 * sets the resource pointer and then builds the tree. Each placeholder builder resolves its own
 * content template separately, so a content page may fill any subset of the regions.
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
    public class masters_administration_thirdcolumn_master : global::Masters.Administration.Masters_Administration_ThirdColumn {
        
        /// <summary>
        /// Template for cph1, resolved from ContentTemplates during the build. It is null when no
        /// content targets that region.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph1;
        
        /// <summary>
        /// Template for cph2, resolved separately by its own builder in the same way.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph2;
        
        /// <summary>
        /// Template for cph3. Like the other two, it stays null unless the content page supplies
        /// this region.
        /// </summary>
        private global::System.Web.UI.ITemplate __Template_Cph3;
        
        /// <summary>
        /// Shared across every instance of the type, so the resource is read only by the first
        /// constructor that runs.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Page markup held in one resource block. Resource-based literals reference spans of it by
        /// offset and length.
        /// </summary>
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public masters_administration_thirdcolumn_master() {
            // Application-relative virtual path of this master page's markup.
            this.AppRelativeVirtualPath = "~/Masters/Administration/ThirdColumn.master";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
            // Registers the three region names content pages may fill. Each is matched to a
            // placeholder built below.
            ContentPlaceHolders.Add("cph1");
            ContentPlaceHolders.Add("cph2");
            ContentPlaceHolders.Add("cph3");
        }
        
        /// <summary>
        /// Single-instance template for cph1 with the master page as container. The builder
        /// overwrites the field whenever ContentTemplates exists.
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
        /// Same contract for cph2, the wider content cell.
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
        
        /// <summary>
        /// Same contract for cph3, the narrow cell at the right end of the row.
        /// </summary>
        [global::System.Web.UI.TemplateContainerAttribute(typeof(global::System.Web.UI.MasterPage))]
        [System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_Cph3 {
            get {
                return this.__Template_Cph3;
            }
            set {
                this.__Template_Cph3 = value;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.HtmlControls.HtmlHead @__BuildControlHead1() {
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl;
            // Head1 is assigned before the head gets its content, so the base class refers to the
            // instance placed in the tree.
            @__ctrl = new global::System.Web.UI.HtmlControls.HtmlHead("head");
            this.Head1 = @__ctrl;
            @__ctrl.ID = "Head1";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The head's inner markup is one ASCII-only resource span.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(39097, 12118, true));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::masters_administration_controls_header_ascx @__BuildControlHeader1() {
            global::masters_administration_controls_header_ascx @__ctrl;
            // Header stored in Header1 and bound to the current page before it receives its ID.
            // The form builder adds it to the tree.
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
            // A lookup happens only when ContentTemplates exists. In that case a missing Cph1
            // entry resets the field to null.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph1 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph1"]));
            }
            // A template present means the content page's controls are created inside cph1.
            // Otherwise a whitespace literal is added.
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
            // Same lookup for cph2. For example, a content page filling only cph1 and cph3 leaves
            // this null, so cph2 shows whitespace.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph2 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph2"]));
            }
            // Instantiates the cph2 content or adds the whitespace default, independently of the
            // other regions.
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
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlCph3() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.Cph3 = @__ctrl;
            @__ctrl.ID = "Cph3";
            // Same lookup for cph3. A null result here does not affect cph1 or cph2.
            if ((this.ContentTemplates != null)) {
                this.__Template_Cph3 = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["Cph3"]));
            }
            // Creates the content page's controls in cph3 when a template exists. Otherwise it
            // adds whitespace.
            if ((this.__Template_Cph3 != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_Cph3);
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
            // Footer follows the header's steps: stored in Footer1, bound to the page, given its
            // ID, returned to the form builder.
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
            // cph1, cph2 cell, cph3 cell, closing markup, footer, closing markup. The outer table
            // is 1002 by 594 pixels at the top left.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n  <table width=\"1002px\" height=\"594px\" border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"z-index: 100; left: 0px; position: absolute; top: 0px;\">\r\n  <tr> \r\n    <td style=\"height:110px;\">\r\n        "));
            global::masters_administration_controls_header_ascx @__ctrl1 = this.__BuildControlHeader1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The markup between the header and cph1 is read from the resource.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(51215, 331, true));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl2 = this.__BuildControlCph1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Ends the cph1 cell and opens a 604-pixel-wide, 450-pixel-high cell for cph2,
            // top-left aligned.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"height:450px;width: 604px\" align=\"left\"  valign=\"top\">\r\n                "));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl3 = this.__BuildControlCph2();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Opens the 185-pixel cell for cph3 in the same row. Together the cph2 and cph3 cells
            // take 604 + 185 = 789 pixels.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height:450px;width: 185px\" align=\"left\"  valign=\"top\">\r\n                "));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl4 = this.__BuildControlCph3();
            @__parser.AddParsedSubObject(@__ctrl4);
            // Closes the cph3 cell and the surrounding rows and table, then opens the 28-pixel
            // footer cell.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n        </table>\r\n   </div>\r\n             \r\n   </td>\r\n  </tr>\r\n  <tr>\r\n  </tr>\r\n  <tr> \r\n    <td style=\"height: 28px\">       \r\n        "));
            global::masters_administration_controls_footer_ascx @__ctrl5 = this.__BuildControlFooter1();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    </td>\r\n  </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(masters_administration_thirdcolumn_master @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Top level: opening html tag, head, a resource span, the form, then closing body and
            // html tags.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n<html  >\r\n"));
            global::System.Web.UI.HtmlControls.HtmlHead @__ctrl1 = this.__BuildControlHead1();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The text between the head and the form is read from the resource.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(51546, 687, true));
            global::System.Web.UI.HtmlControls.HtmlForm @__ctrl2 = this.__BuildControlform1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</body>\r\n</html>"));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base setup runs first. Setting the resource pointer before the build is required,
            // because every resource-based literal in the tree reads from it.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
