/*
 * Builds the control tree of the edition header user control: a menu-style panel holding a title
 * label, followed by a detail panel laid out as two fixed-width HTML tables. FrameworkInitialize
 * calls __BuildControlTree, which asks each panel builder for its panel. Each panel builder in
 * turn calls the builders of the labels, list, buttons and date pickers it holds, and inserts
 * literal HTML between them. Every builder stores the control it creates in a member inherited
 * from the base class and wires that control's events to inherited handlers. Those members and
 * handlers are therefore in place once initialization has finished.
 */
namespace ASP {
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_editions_controls_editionheader_ascx : Modules.Editions.Controls.Modules_Editions_Controls_EditionHeader {
        
        private static bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_editions_controls_editionheader_ascx() {
            // The app-relative path ties this instance to its .ascx markup; it is assigned on
            // every construction, before FrameworkInitialize builds any child controls.
            this.AppRelativeVirtualPath = "~/Modules/Editions/Controls/EditionHeader.ascx";
            if ((ASP.modules_editions_controls_editionheader_ascx.__initialized == false)) {
                ASP.modules_editions_controls_editionheader_ascx.__initialized = true;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblEditionTitile() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            // Assigned to the inherited field as soon as it exists, so the rest of the class
            // reaches this exact instance by that name.
            this.LblEditionTitile = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            // SkinID must be set before this call, because ApplyStyleSheetSkin picks the
            // stylesheet-theme skin by that ID. Properties set after it override what the skin
            // supplied, so the white bold text wins over anything the LblStandard skin sets.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEditionTitile";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Nombre d'inclusion patient (V0)_";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenuEditionHedaer() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenuEditionHedaer = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuEditionHedaer";
            // 20 px high and 976 px wide, two pixels wider than the 974 px detail panel built
            // below it.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(976, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The literal comes before the label, so "&nbsp;" renders as a leading space ahead of
            // the title.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n &nbsp;"));
            // The builder also stores this label in LblEditionTitile, so the same object is both a
            // child of the panel and reachable through the field.
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblEditionTitile();
            @__parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblSelection() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblSelection = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSelection";
            // Like every label here, the text is set after the skin is applied, so it replaces any
            // text the LblDetailTitle skin might carry.
            @__ctrl.Text = "Selection_";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpSelection() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpSelection = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSelection";
            // AutoCallBack is switched on for this list, so a change of selection is sent back
            // without a separate submit button.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(350, System.Web.UI.WebControls.UnitType.Pixel);
            // The handler is inherited from the base class; wiring it while the tree is built
            // means the event is attached before any request data is processed.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpSelection_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelection() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSelection = @__ctrl;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelection";
            // Each image button gets its own handler, so a click on the selection button and a
            // click on the event button reach different methods.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelection_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnEvent() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEvent = @__ctrl;
            @__ctrl.SkinID = "ImgBtnEvent";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEvent";
            // Only the height is fixed at 20 px, matching the menu panel's height; the width comes
            // from the ImgBtnEvent skin or the image.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEvent_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblBeginDate() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblBeginDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBeginDate";
            @__ctrl.Text = "Periode de_";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPBeginDate() {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPBeginDate = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin applies the theme's default skin for
            // DatePicker, if the theme defines one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPBeginDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Down;
            // SelectionChanged uses a CommandEventHandler, so the handler receives
            // CommandEventArgs rather than plain EventArgs.
            @__ctrl.SelectionChanged += new System.Web.UI.WebControls.CommandEventHandler(this.DTPBeginDate_SelectionChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblEndDate() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEndDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEndDate";
            @__ctrl.Text = "au_";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPEndDate() {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPEndDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPEndDate";
            // The end picker mirrors the begin picker; its separate handler lets a change to
            // either date be told apart.
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Down;
            @__ctrl.SelectionChanged += new System.Web.UI.WebControls.CommandEventHandler(this.DTPEndDate_SelectionChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Button __BuildControlBtnExecute() {
            Anthem.Button @__ctrl;
            @__ctrl = new Anthem.Button();
            this.BtnExecute = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "BtnExecute";
            // EnabledDuringCallBack is false, so the button is not kept enabled while a callback
            // is running.
            @__ctrl.EnabledDuringCallBack = false;
            // The 10 px size is built as a Unit and then wrapped in a FontUnit, since Font.Size
            // takes a FontUnit.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "Execute_";
            @__ctrl.Click += new System.EventHandler(this.BtnExecute_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlEditionHedaer() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlEditionHedaer = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlEditionHedaer";
            // 974 px matches the width given to both inner tables, so the tables fill the panel
            // exactly.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // First table row: the four cells are 300 + 350 + 20 + 304 = 974 px, the full table
            // width, with the label right-aligned against the 350 px list.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px\">\r\n        <tr>\r\n            <td align=\"right\" style=\"width: 300px\" valign=\"middle\">\r\n                "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblSelection();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 350px\" align=\"left\" valign=\"middle\">\r\n                "));
            Anthem.DropDownList __ctrl2 = this.__BuildControlDrpSelection();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 20px\" valign=\"middle\">\r\n                "));
            Anthem.ImageButton __ctrl3 = this.__BuildControlImgBtnSelection();
            @__parser.AddParsedSubObject(__ctrl3);
            // This cell breaks the pattern of the other cells by putting the event button's markup
            // on a less indented line; the extra whitespace is only text inside the cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td align=\"right\" valign=\"middle\" style=\"width: 304px\">\r\n            "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnEvent();
            @__parser.AddParsedSubObject(__ctrl4);
            // Second table row: the fixed cells add up to 300 + 165 + 40 + 165 = 670 px, so the
            // last cell, which holds the execute button, takes the remaining 304 px of the 974 px
            // table.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px\">\r\n        <tr>\r\n            <td align=\"right\" style=\"width: 300px\">\r\n                "));
            System.Web.UI.WebControls.Label __ctrl5 = this.__BuildControlLblBeginDate();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 165px\">\r\n               "));
            Privetec.Web.Controls.DatePicker __ctrl6 = this.__BuildControlDTPBeginDate();
            @__parser.AddParsedSubObject(__ctrl6);
            // The date pickers are followed by a line break before their closing td, unlike the
            // label cells, so their cells end with whitespace after the control.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 40px\">\r\n                "));
            System.Web.UI.WebControls.Label __ctrl7 = this.__BuildControlLblEndDate();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 165px\">\r\n                "));
            Privetec.Web.Controls.DatePicker __ctrl8 = this.__BuildControlDTPEndDate();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td align=\"right\">\r\n                "));
            Anthem.Button __ctrl9 = this.__BuildControlBtnExecute();
            @__parser.AddParsedSubObject(__ctrl9);
            // Closes the second row and table; without it the panel would render unbalanced HTML.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(ASP.modules_editions_controls_editionheader_ascx __ctrl) {
            // Children added through IParserAccessor are appended in call order, so the order of
            // the calls below is the render order: menu panel first, detail panel second.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            Anthem.Panel __ctrl1 = this.__BuildControlPnlMenuEditionHedaer();
            @__parser.AddParsedSubObject(__ctrl1);
            // A newline literal separates the two panels in the rendered output.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel __ctrl2 = this.__BuildControlPnlEditionHedaer();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first, and the tree is built right after it, so every
            // child control, field and event handler exists before later page stages such as Init
            // and view state loading reach this control.
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
