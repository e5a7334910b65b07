/*
 * Builds the fixed control tree of a therapeutic-class code list user control on top of its
 * code-behind base class. The tree is a menu panel holding an export button, then an HTML table
 * with a filter text box and filter button on its first row and a tall list box on its second. The
 * constructor loads a static string resource the first time it runs, and FrameworkInitialize
 * attaches that resource before building the tree. Each child builder stores its control in the
 * matching base-class field, sets the skin ID, applies the page's style sheet skin and then
 * applies explicit sizes and handlers.
 */
namespace ASP {
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_therapeuticclass1codelist_ascx : Modules.Projects.Controls.Modules_Projects_Controls_TherapeuticClass1CodeList {
        
        /// <summary>
        /// Guards the one-time read of the string resource; being static, it is shared by every
        /// instance of this class.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_therapeuticclass1codelist_ascx() {
            // Identifies the .ascx path this instance stands for, so relative URLs resolved by the
            // control use that file's folder.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/TherapeuticClass1CodeList.ascx";
            // Only a construction that finds the flag false reads the resource; once it is true,
            // later instances reuse the static copy.
            if ((global::ASP.modules_projects_controls_therapeuticclass1codelist_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_therapeuticclass1codelist_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_therapeuticclass1codelist_ascx.@__initialized = true;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;

            @__ctrl = new Anthem.ImageButton();

            // The base-class field is assigned before any property is set, so code-behind can
            // reach this button through ImgBtnExport.
            this.ImgBtnExport = @__ctrl;

            // SkinID has to be set before ApplyStyleSheetSkin so the named skin entry is the one
            // applied; the Height set afterwards overrides any height that skin supplies.
            @__ctrl.SkinID = "ImgBtnExport";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnExport";

            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);

            // Clicking the export button runs ImgBtnExport_Click in the base class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;

            @__ctrl = new Anthem.Panel();

            this.PnlMenu = @__ctrl;

            @__ctrl.SkinID = "PnlMenu";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "PnlMenu";

            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(185D, System.Web.UI.WebControls.UnitType.Pixel);

            // Children added through the parser accessor render in the order added, so the export
            // button sits between two newline literals inside the menu panel.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

            @__parser.AddParsedSubObject(this.__BuildControlImgBtnExport());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtTherapeuticClass1Code() {
            AnthemExtensions.FilterTextBox @__ctrl;

            @__ctrl = new AnthemExtensions.FilterTextBox();

            this.TxtTherapeuticClass1Code = @__ctrl;

            // No SkinID is set here, so ApplyStyleSheetSkin can only apply a default skin for this
            // text box type.
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "TxtTherapeuticClass1Code";

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(165D, System.Web.UI.WebControls.UnitType.Pixel);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;

            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFilter1 = @__ctrl;

            @__ctrl.SkinID = "ImgBtnFilter";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnFilter1";

            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox @__BuildControlLstTherapeuticClass1Code() {
            Anthem.ListBox @__ctrl;

            @__ctrl = new Anthem.ListBox();

            this.LstTherapeuticClass1Code = @__ctrl;

            @__ctrl.SkinID = "LstStandard";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "LstTherapeuticClass1Code";

            @__ctrl.Height = new System.Web.UI.WebControls.Unit(396D, System.Web.UI.WebControls.UnitType.Pixel);

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(183D, System.Web.UI.WebControls.UnitType.Pixel);

            // With AutoCallBack on, changing the selection calls back to the server at once and
            // runs LstTherapeuticClass1Code_SelectedIndexChanged, with no further button press
            // needed.
            @__ctrl.AutoCallBack = true;

            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.LstTherapeuticClass1Code_SelectedIndexChanged);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_therapeuticclass1codelist_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(this.__BuildControlPnlMenu());

            // Opens a two-column table; the text box fills the first cell of row one and the
            // filter button the 20 by 20 px second cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n     <td " +
                        " valign=\"middle\">\r\n    "));

            @__parser.AddParsedSubObject(this.__BuildControlTxtTherapeuticClass1Code());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </td>\r\n     <td style=\"width: 20px; height: 20px\" valign=\"middle\">" +
                        "\r\n            "));

            @__parser.AddParsedSubObject(this.__BuildControlImgBtnFilter1());

            // Closes row one and opens a second row whose single cell spans both columns and is
            // 396 px tall, the same height as the list box.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     </td>   \r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=" +
                        "\"height:396px\" valign=\"top\">\r\n        "));

            @__parser.AddParsedSubObject(this.__BuildControlLstTherapeuticClass1Code());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n    </tr>\r\n</table>"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialisation runs first, then the shared resource pointer is set, then the
            // tree is built, so each instance gets its own fresh child controls.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_therapeuticclass1codelist_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
