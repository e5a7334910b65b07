/*
 * Builds the child control tree of the ReferencielList user control when the framework initializes
 * it, and wires each child's events to handlers inherited from the base class. FrameworkInitialize
 * calls __BuildControlTree, which adds one outer panel; that panel's builder nests a toolbar panel
 * (image buttons, labels and a menu), a filter panel and a grid, and each builder stores its new
 * control in an inherited field before returning it. Literal HTML fragments are added between the
 * children, so the rendered markup is a set of tables and a scrolling div wrapped around them. The
 * grid's columns are two template fields, each holding one per-row image button, followed by three
 * bound fields.
 */
namespace ASP {
    using System.Drawing;
    using System.Resources;
    using System.Security.Principal;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.Routing;
    using System.Web.Hosting;
    using Anthem;
    using AnthemExtensions;
    using skmMenu;
    
    
    /// <summary>
    /// Concrete class used for the control's markup: it adds only the control-building logic, while
    /// every control field it assigns and every event handler it wires is inherited from the
    /// ReferencielList base class.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_referenciellist_ascx : global::Modules.Commun.Controls.Modules_Commun_Controls_ReferencielList {
        
        /// <summary>
        /// Static, so one value is shared by every instance in the AppDomain; it is only tested and
        /// set in the constructor and drives no other logic in this class.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Runs before FrameworkInitialize, so none of the child controls exist yet when the
        /// constructor finishes.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_referenciellist_ascx() {
            // The app-relative path makes URLs that are resolved relative to this control start
            // from ~/Modules/Commun/Controls/, wherever the hosting page lives.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/ReferencielList.ascx";
            // The first instance flips the flag, and later instances skip the block; the block
            // does nothing else, so repeated construction costs nothing extra.
            if ((global::ASP.modules_commun_controls_referenciellist_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_referenciellist_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Each button builder follows the same order: create the control, store it in the
        /// inherited field so base-class code can reach it, set SkinID, apply the theme skin, then
        /// set ID and hook Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // The inherited field is assigned before any property is set, so it points at this
            // exact instance for the rest of the page's life.
            this.ImgBtnExport = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because that call picks the skin by
            // this ID; set afterwards, the default skin for the type would be applied instead.
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // Clicks are handled by ImgBtnExport_Click in the base class; the button carries no
            // command name, so the handler is told apart only by which delegate fires.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same pattern as the export button, wired to ImgBtnDebut_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnDebut() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // The skin is looked up by this exact SkinID string, which is unrelated to the control
            // ID set below, so renaming the ID does not change the button's look.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnPrés() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            // The theme must contain a skin whose SkinID matches this exact string for the button
            // to take that look.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFin() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The three label builders share the LblStandard skin and then override part of it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblStatus() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Font size and colour are set after ApplyStyleSheetSkin, so these values override
            // whatever the LblStandard skin sets: every label here renders as 10px white text.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // Anthem re-renders the label in the browser after each callback, so text the base
            // class writes to it during a callback appears without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblSeparator() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            // With empty text and a fixed 10px width, this label only adds horizontal space
            // between the status label and the item-count label placed on either side of it.
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblNbrItem() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::skmMenu.Menu @__BuildControlMReferenciels() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MReferenciels = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MReferenciels";
            // The menu is sized to 12x12px and sits in an 8px-wide table cell; no menu items are
            // added in this builder.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(12, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(12, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Item clicks go to MReferenciels_MenuItemClick in the base class.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MReferenciels_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Toolbar panel: a single-row table whose first cell holds the seven image buttons, second
        /// cell the three labels, then an empty cell and a cell holding the menu.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPanelGVRefMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PanelGVRefMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelGVRefMenu";
            // 595px matches the widths of the grid and the outer panel, so the toolbar lines up
            // with the grid below it.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(595, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(25, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends children in call order, and that order is the render
            // order; the literals and controls below have to stay interleaved exactly as written.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // This literal opens the table, row and first cell, which are closed only by later
            // literals, so the literals form valid HTML only as a set; dropping or moving one
            // breaks the markup.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 595px; " +
                        "height: 25px\">\r\n            <tr>\r\n            <td style=\"height: 20px;width:250px\" valign=\"middle\">\r\n            "));
            // Buttons render in this order: export, then the six buttons whose handlers are named
            // Debut, PrevPage, Prés, Suiv, NextPage and Fin.
            global::Anthem.ImageButton @__ctrl1 = this.@__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl2 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl3 = this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl4 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl5 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl6 = this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl7 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the 250px button cell and opens the left-aligned cell for the status and
            // count labels.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                </td>\r\n           <td style=\"height: 22px\" valign=\"top\" align=\"left\">\r\n            "));
            global::Anthem.Label @__ctrl8 = this.@__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             "));
            global::Anthem.Label @__ctrl9 = this.@__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl10 = this.@__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the label cell, adds an empty zero-width cell, and opens the 8px cell that
            // holds the menu.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n            </td>\r\n                <td style=\"width: 0px; height: 25px" +
                        "\">\r\n                </td>\r\n                <td style=\"width: 8px; height: " +
                        "20px\" valign=\"top\">\r\n                    "));
            global::skmMenu.Menu @__ctrl11 = this.@__BuildControlMReferenciels();
            @__parser.AddParsedSubObject(@__ctrl11);
            // Closes the menu cell, the row and the table opened at the start of this panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>        \r\n     " +
                        "   "));
            return @__ctrl;
        }
        
        /// <summary>
        /// No event is wired on the filter text box; within the filter panel, only the adjacent
        /// button's Click reaches the base class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterLabel() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterLabel";
            // 575px matches the width of the filter panel and of the table cell the box sits in.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(575, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            // The filter button's click goes to ImgBtnFilter1_Click, which can read TxtFilterLabel
            // through the inherited field assigned above.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter strip shown above the grid inside the scrolling div, holding the text box and its
        /// button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlFilter() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.BackColor = global::System.Drawing.Color.White;
            // Two CSS classes are applied; the grid header uses the same first class with
            // FixedHeader in place of FixedFilter.
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(15, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(575, global::System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Two-cell table: a 575px centred cell for the text box and a 20px cell for the
            // button; the closing tags come in the literal after the button.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <table cellpadding=\"0\" cellspacing=\"0\">\r\n            <tr>    \r\n            <td align" +
                        "=\"center\" style=\"width:575px; height: 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl1 = this.@__BuildControlTxtFilterLabel();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n            <td style=\"width: 20px; height: 20px\" valign=" +
                        "\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl2 = this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>       \r\n           </tr>\r\n    \r\n        </table>\r\n      " +
                        "  "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Receives the grid's HeaderStyle and sets only its CSS class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Built once per row when the first template column is instantiated, not once at init,
        /// which is why no inherited field is assigned here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControl__control6() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // Links the button back to this user control even though it is created inside a grid
            // row's template.
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Each row gets a button with this same ID; GridViewRow is a naming container, so the
            // rendered client IDs still differ per row.
            @__ctrl.ID = "ImgBtnEdit";
            // Row_Editing receives the clicked button as sender; with the same ID in every row,
            // the row being edited is known only through that sender.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template build method: it fills one cell with the edit button between two whitespace
        /// literals, and it runs once for each row that instantiates the template.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl1 = this.@__BuildControl__control6();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TemplateField @__BuildControl__control4() {
            global::System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TemplateField();
            // The second argument is null because the template defines no two-way binding, so no
            // values are extracted back from the cell.
            @__ctrl.ItemTemplate = new CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control5), null);
            // Sizes the edit column's item cells to 20px through the ItemStyle passed in.
            this.@__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same per-row pattern as the edit button, using the delete skin and ID; clicks go to
        /// Row_Deleting, which is given the clicked button as sender.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControl__control10() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills one cell of the second template column with the delete button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control9(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl1 = this.@__BuildControl__control10();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Second column of the grid: the per-row delete button, 20px wide.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TemplateField @__BuildControl__control8() {
            global::System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control9), null);
            this.@__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// KeyWord column: it is hidden, so its cells are not rendered; the value stays reachable
        /// per row because KeyWord is also listed in DataKeyNames.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "KeyWord";
            @__ctrl.Visible = false;
            @__ctrl.HeaderText = "KeyWord";
            // A sort expression is set although the column is hidden, so clicking its header is
            // impossible; sorting by KeyWord would have to be requested in code.
            @__ctrl.SortExpression = "KeyWord";
            this.@__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control15(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Code column, hidden in the same way as KeyWord; its value is also kept per row through
        /// DataKeyNames.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control14() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Code";
            @__ctrl.HeaderText = "Code";
            @__ctrl.Visible = false;
            @__ctrl.SortExpression = "Code";
            this.@__BuildControl__control15(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Label is the only data column shown to the user; its header shows "Libellé", while the
        /// sort expression passed to GVReferenciels_Sorting is "Label".
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control16() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Label";
            @__ctrl.HeaderText = "Libellé";
            @__ctrl.SortExpression = "Label";
            return @__ctrl;
        }
        
        /// <summary>
        /// Column order is fixed here: edit template, delete template, KeyWord, Code, Label, so
        /// Columns[4] is the Label column, and handlers that index row cells by column position
        /// rely on that order.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            global::System.Web.UI.WebControls.TemplateField @__field1 = this.@__BuildControl__control4();
            @__ctrl.Add(@__field1);
            global::System.Web.UI.WebControls.TemplateField @__field2 = this.@__BuildControl__control8();
            @__ctrl.Add(@__field2);
            global::System.Web.UI.WebControls.BoundField @__field3 = this.@__BuildControl__control12();
            @__ctrl.Add(@__field3);
            global::System.Web.UI.WebControls.BoundField @__field4 = this.@__BuildControl__control14();
            @__ctrl.Add(@__field4);
            global::System.Web.UI.WebControls.BoundField @__field5 = this.@__BuildControl__control16();
            @__ctrl.Add(@__field5);
        }
        
        /// <summary>
        /// Grid builder: it configures paging, sorting, data keys and columns, then hooks four
        /// events to base-class handlers.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.GridView @__BuildControlGVReferenciels() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVReferenciels = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVReferenciels";
            // Paging stays on, so rows are split into pages of PageSize, but with the pager hidden
            // no page links render; the toolbar image buttons are the only navigation controls
            // this tree adds.
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            // Each row's DataKey holds both values, Code at index 0 and KeyWord at index 1; the
            // bound data must expose fields with these names or data binding throws.
            @__ctrl.DataKeyNames = new string[] {
                    "Code",
                    "KeyWord"};
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(595, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.RowClickEvent = global::AnthemExtensions.RowClickEvent.OnClick;
            // Automatic columns are off, so only the five columns built below appear, whatever
            // other fields the data source carries.
            @__ctrl.AutoGenerateColumns = false;
            // The header style is filled before the columns are added.
            this.@__BuildControl__control2(@__ctrl.HeaderStyle);
            this.@__BuildControl__control3(@__ctrl.Columns);
            // Row binding, sorting, row commands and selection changes are all routed to handlers
            // in the base class.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVReferenciels_RowDataBound);
            @__ctrl.Sorting += new global::System.Web.UI.WebControls.GridViewSortEventHandler(this.GVReferenciels_Sorting);
            @__ctrl.RowCommand += new System.Web.UI.WebControls.GridViewCommandEventHandler(this.GVReferenciels_RowCommand);
            @__ctrl.SelectedIndexChanging += new global::System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVReferenciels_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Outer panel, 595x430px: the toolbar on top, then a scrolling div holding the filter
        /// strip and the grid.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlReferencielList() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlReferencielList = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlReferencielList";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(430, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(595, global::System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            global::Anthem.Panel @__ctrl1 = this.@__BuildControlPanelGVRefMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The 417px div scrolls the filter strip and the grid together and calls the
            // client-side setScrollPos function on every scroll event.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 595px; BORDER-" +
                        "TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 4" +
                        "17px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos();\">\r\n            "));
            global::Anthem.Panel @__ctrl2 = this.@__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::AnthemExtensions.GridView @__ctrl3 = this.@__BuildControlGVReferenciels();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the scrolling div opened in the literal before the filter panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     </div>\r\n"));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_commun_controls_referenciellist_ascx @__ctrl) {
            global::Anthem.Panel @__ctrl1 = this.@__BuildControlPnlReferencielList();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base implementation runs first, and the child tree is built only after it.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
