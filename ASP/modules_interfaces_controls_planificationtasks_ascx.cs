/*
 * Builds the fixed control tree of the planification tasks user control; the behaviour lives in
 * the Modules_Interfaces_Controls_PlanificationTasks base class. FrameworkInitialize calls
 * __BuildControlTree, which adds two panels in order. The first is a 974 px menu bar with seven
 * image buttons, three labels and a menu. The second is a 972 px detail panel whose scrolling div
 * holds a filter row and the task grid. Each __BuildControl method creates one control, stores it
 * in the matching base-class field, applies its skin, sets properties, wires handlers and returns
 * it for its parent to append, so the order of appends fixes the HTML layout.
 */
namespace ASP {
    using Anthem;
    using skmMenu;
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Concrete type for the PlanificationTasks.ascx markup. It adds no logic of its own: it only
    /// creates the child controls that the inherited fields refer to and connects their events to
    /// the inherited handlers.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_interfaces_controls_planificationtasks_ascx : Modules.Interfaces.Controls.Modules_Interfaces_Controls_PlanificationTasks {
        
        /// <summary>
        /// Static, so it is shared by every instance in the application domain; it starts false and
        /// is set true by the first constructor call.
        /// </summary>
        private static bool __initialized;

        /// <summary>
        /// The constructor sets only the virtual path and the static flag; no child controls exist
        /// until FrameworkInitialize runs.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_interfaces_controls_planificationtasks_ascx() {
            // Records the .ascx location so that relative URLs resolved by this control are taken
            // relative to ~/Modules/Interfaces/Controls/ rather than to the hosting page.
            this.AppRelativeVirtualPath = "~/Modules/Interfaces/Controls/PlanificationTasks.ascx";
            // Only the first construction sets the flag; later instances find it already true and
            // skip the assignment.
            if ((global::ASP.modules_interfaces_controls_planificationtasks_ascx.__initialized == false)) {
                global::ASP.modules_interfaces_controls_planificationtasks_ascx.__initialized = true;
            }
        }

        /// <summary>
        /// All image button builders follow the same steps: create the button, publish it through
        /// the inherited field, apply the skin named by SkinID, set the ID and attach the Click
        /// handler. The caller then appends the returned button to the menu panel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            // The field is assigned before any other property so that base-class code reaches this
            // exact instance once the tree is built.
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            // SkinID must already be set here because ApplyStyleSheetSkin looks up the theme skin
            // by that value; any property set after this line overrides what the skin supplied.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // The handler is attached on every request when the tree is rebuilt, so a postback or
            // callback from this button reaches ImgBtnExport_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the ImgBtnDebut button; the skin and the ID share the same name here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnPrevPage. Its skin name differs from its ID, so renaming one does not
        /// rename the other.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnPrevPage = @__ctrl;
            // The skin lookup uses "ImgBtnPagePrés" exactly as written; the theme file must
            // contain a skin with this SkinID for the button to take a look from it.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the ImgBtnPrés button, which is appended fourth in the menu bar, between
        /// ImgBtnPrevPage and ImgBtnSuiv.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnSuiv, appended fifth in the menu bar.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnNextPage, the sixth button in the menu bar.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnNextPage = @__ctrl;
            // The SkinID keeps its mixed case "ImgBtnPAgeSuiv"; it must match the theme entry as
            // written.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFin, the last of the seven buttons in the left 250 px cell of the menu bar.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The three label builders share one pattern: apply the LblStandard skin, then force a 10
        /// px font and white text. The values set after the skin override any font size or colour
        /// the skin supplies.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();

            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            // The skin is applied first so that the explicit Font.Size and ForeColor on the next
            // lines win over it.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // Anthem labels with this flag set are sent back to the browser after each Anthem
            // callback, so text that the base class changes during a callback is shown without a
            // full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds LblSeparator, placed between LblStatus and LblNbrItem in the middle cell of the
        /// menu bar.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();

            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            // Starts with empty text. The fixed 10 px width below still keeps a gap between the
            // two neighbouring labels.
            @__ctrl.Text = "";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds LblNbrItem, the last label in the middle cell; it is also refreshed after
        /// callbacks.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();

            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the skmMenu menu. No SkinID is set, so ApplyStyleSheetSkin can only apply a
        /// default skin defined for the menu type, if the theme has one.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMnuTasks() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();

            this.MnuTasks = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuTasks";
            // Clicks on any menu item are routed through this single event to
            // MnuTasks_MenuItemClick.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuTasks_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 20 px high, 974 px wide menu bar. Its content is a three-cell table:
        /// navigation buttons on the left, status labels in the middle and the menu in a 25 px
        /// right cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPlanificationsTasksMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();

            this.PnlPlanificationsTasksMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationsTasksMenu";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends each object to the panel's Controls in call order, so the
            // literal fragments and controls below render in exactly this sequence.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // This literal opens the table, the row and the first cell. The seven buttons must be
            // appended after it, or they would render outside the table.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
    <table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""width: 974px;height: 20px;"">
        <tr>
            <td style=""height: 20px;width:250px"" valign=""middle"" align=""left"">
            "));
            // Each button is built and appended immediately, and whitespace literals between the
            // buttons keep them apart in the rendered HTML.
            Anthem.ImageButton __ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl3 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl5 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl7 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(__ctrl7);
            // Closes the button cell and opens the middle cell, which is 22 px high. The labels
            // appended next therefore fall into this cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"                </td>
            <td style=""height: 22px;"" valign=""top"" align=""left"">
            "));
            // LblStatus, LblSeparator and LblNbrItem are appended in this order, which is the
            // order they appear on screen.
            Anthem.Label __ctrl8 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.Label __ctrl9 = this.__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.Label __ctrl10 = this.__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
            <td align=""right"" style=""height: 20px;width:25px"">
                "));
            // The menu is the only control in the right-hand 25 px cell.
            skmMenu.Menu __ctrl11 = this.__BuildControlMnuTasks();
            @__parser.AddParsedSubObject(__ctrl11);
            // This closing literal must come last, after the menu, or the cell, row and table tags
            // would be left unbalanced.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
        </tr>
    </table>
"));
            // Returns the filled panel; __BuildControlTree adds it as the first child of the user
            // control.
            return @__ctrl;
        }
        
        /// <summary>
        /// The five filter text box builders only skin the box, set its ID and, for four of them, a
        /// pixel width. None attaches an event here, so filtering starts from the filter buttons.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterLaunchCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();

            this.TxtFilterLaunchCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterLaunchCode";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter0, the button beside the launch code filter box.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter0() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFilter0 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter0";
            // Although named Filter0, this button uses ImgBtnFilter1_Click. All five filter
            // buttons, 0 through 4, share that one handler, so the handler is not told by its name
            // which button was clicked.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the task label filter box, 230 px wide to fit its 230 px cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterTaskLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();

            this.TxtFilterTaskLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTaskLabel";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter1, the button after the task label box; it uses the shared
        /// ImgBtnFilter1_Click handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the project code filter box, 130 px wide to fit its 130 px cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterProjectCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();

            this.TxtFilterProjectCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterProjectCode";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter2, which also uses the shared ImgBtnFilter1_Click handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the other code filter box, 230 px wide for its 230 px cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterOtherCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();

            this.TxtFilterOtherCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterOtherCode";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter3, which also uses the shared ImgBtnFilter1_Click handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the OriginalLastUpdate filter box. It has no width set, so its size comes from
        /// the skin or the browser default, and its table cell has no width either.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterOriginalLastUpdate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();

            this.TxtFilterOriginalLastUpdate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterOriginalLastUpdate";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter4, the last filter button; it also uses the shared
        /// ImgBtnFilter1_Click handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 974 by 20 px white filter row panel with the CSS classes "ms-formlabel
        /// FixedFilter". Inside is one table row of five text box and button pairs, each button in
        /// its own 20 px centred cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();

            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).BackColor = System.Drawing.Color.White;
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).CssClass = "ms-formlabel FixedFilter";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // As in the menu bar, children render in append order, so every text box or button
            // must be appended between the literal that opens its cell and the literal that closes
            // it.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and the first 150 px cell for the launch code box.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""height: 20px"">
        <tr>
          <td style=""width: 150px; height: 20px"">
            "));
            AnthemExtensions.FilterTextBox __ctrl1 = this.__BuildControlTxtFilterLaunchCode();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
         <td valign=""middle"" style=""width: 20px"" align=""center"">
            "));
            // Each filter button goes into a 20 px cell right after its text box, so every box is
            // followed by its own button.
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnFilter0();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
         <td style=""width: 230px; height: 20px"">
            "));
            AnthemExtensions.FilterTextBox __ctrl3 = this.__BuildControlTxtFilterTaskLabel();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
         <td valign=""middle"" style=""width: 20px"" align=""center"">
            "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
        
         <td style=""width: 130px; height: 20px"">
            "));
            AnthemExtensions.FilterTextBox __ctrl5 = this.__BuildControlTxtFilterProjectCode();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
         <td valign=""middle"" style=""width: 20px"" align=""center"">
            "));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
         <td Width=""230px"" style=""height: 20px"">
            "));
            // This cell gives its 230 px width through a Width attribute rather than a style,
            // unlike the other cells.
            AnthemExtensions.FilterTextBox __ctrl7 = this.__BuildControlTxtFilterOtherCode();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
         <td  valign=""middle"" style=""width: 20px"" align=""center"">
            "));
            Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
        <td style=""height: 20px"">
            "));
            // The OriginalLastUpdate box sits in a cell with no width, so this cell takes whatever
            // space is left in the row.
            AnthemExtensions.FilterTextBox __ctrl9 = this.__BuildControlTxtFilterOriginalLastUpdate();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
         <td  valign=""middle"" style=""width: 20px"" align=""center"">
            "));
            Anthem.ImageButton __ctrl10 = this.__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(__ctrl10);
            // Closes the last cell, the row and the table. It must follow ImgBtnFilter4 for the
            // markup to stay balanced.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
        </td>
</tr>
    </table>
"));
            // Returns the filter panel, which __BuildControlPnlPlanificationTasks places above the
            // grid inside the scrolling div.
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the per-row delete button. It is called once for each row that the template
        /// creates, so every row gets its own button instance.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControl__control5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();

            ((System.Web.UI.Control)(@__ctrl)).TemplateControl = this;
            // The delete button uses the "ImgBtnDeleteGrid" skin, not the skins of the menu bar
            // buttons.
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Every row's button has the ID "ImgBtnDelete". This is allowed because each grid row
            // is its own naming container, which makes the rendered client IDs distinct.
            @__ctrl.ID = "ImgBtnDelete";
            // Clicks from any row's delete button go to Row_Deleting. The handler must work out
            // the row from the sender, because the ID is the same in every row.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the delete column. It receives the row's cell container and appends
        /// whitespace, the delete button and more whitespace, in that order.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control4(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            "));
            Anthem.ImageButton __ctrl1 = this.__BuildControl__control5();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"             
            "));
        }
        
        /// <summary>
        /// Fixes the delete column at 20 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control6(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the first grid column, an item template that holds only the delete button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control3() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();

            // The template calls __BuildControl__control4 each time a row is instantiated. The
            // null second argument means no two-way binding values are extracted from the
            // template.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control4), null);
            // Styles the column's item cells through the builder that sets their width to 20 px.
            this.__BuildControl__control6(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the width of the Type column to 154 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control8(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(154, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The five visible BoundField builders each bind one data column, use the same name as the
        /// sort expression and set a header. All but OriginalLastUpdate also fix an item width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control7() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            // The Type column shows the LunchLabel field and sorts on it. Clicking the header
            // raises Sorting with "LunchLabel" as the expression.
            @__ctrl.DataField = "LunchLabel";
            @__ctrl.SortExpression = "LunchLabel";
            @__ctrl.HeaderText = "Type";
            this.__BuildControl__control8(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Label column width, 250 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control10(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the Label column, bound to and sorted by TaskLabel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control9() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            @__ctrl.DataField = "TaskLabel";
            @__ctrl.SortExpression = "TaskLabel";
            @__ctrl.HeaderText = "Label";
            this.__BuildControl__control10(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Project column width, 150 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control12(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the Project column, bound to and sorted by ProjectCode.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control11() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            @__ctrl.DataField = "ProjectCode";
            @__ctrl.SortExpression = "ProjectCode";
            @__ctrl.HeaderText = "Project";
            this.__BuildControl__control12(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// OtherCode column width, 250 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control14(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the OtherCode column. Its header text is the raw field name.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control13() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            @__ctrl.DataField = "OtherCode";
            @__ctrl.HeaderText = "OtherCode";
            @__ctrl.SortExpression = "OtherCode";
            this.__BuildControl__control14(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the OriginalLastUpdate column with no item style. The fixed widths of the other
        /// visible columns add up to 20+154+250+150+250 = 824 px of the grid's 974 px, and the
        /// browser decides how wide this column is.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control15() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            @__ctrl.DataField = "OriginalLastUpdate";
            @__ctrl.HeaderText = "OriginalLastUpdate";
            @__ctrl.SortExpression = "OriginalLastUpdate";
            return @__ctrl;
        }
        
        /// <summary>
        /// Zero width for the hidden LunchCode column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control17(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds a LunchCode column that is not shown. The value stays available to handlers
        /// through DataKeyNames on the grid, not through a rendered cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control16() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            @__ctrl.DataField = "LunchCode";
            // Invisible bound fields render no cell, so this column adds nothing to the visible
            // layout.
            @__ctrl.Visible = false;
            this.__BuildControl__control17(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Zero width for the hidden TaskCode column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control19(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the hidden TaskCode column, which works the same way as the hidden LunchCode
        /// column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control18() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();

            @__ctrl.DataField = "TaskCode";
            @__ctrl.Visible = false;
            this.__BuildControl__control19(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the grid's column collection. The order of the Add calls is the display order, and
        /// column indexes used elsewhere depend on it: delete (0), Type (1), Label (2), Project
        /// (3), OtherCode (4), OriginalLastUpdate (5), LunchCode (6), TaskCode (7).
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.TemplateField __ctrl1 = this.__BuildControl__control3();
            @__ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.BoundField __ctrl2 = this.__BuildControl__control7();
            @__ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.BoundField __ctrl3 = this.__BuildControl__control9();
            @__ctrl.Add(__ctrl3);
            System.Web.UI.WebControls.BoundField __ctrl4 = this.__BuildControl__control11();
            @__ctrl.Add(__ctrl4);
            System.Web.UI.WebControls.BoundField __ctrl5 = this.__BuildControl__control13();
            @__ctrl.Add(__ctrl5);
            System.Web.UI.WebControls.BoundField __ctrl6 = this.__BuildControl__control15();
            @__ctrl.Add(__ctrl6);
            System.Web.UI.WebControls.BoundField __ctrl7 = this.__BuildControl__control16();
            @__ctrl.Add(__ctrl7);
            System.Web.UI.WebControls.BoundField __ctrl8 = this.__BuildControl__control18();
            @__ctrl.Add(__ctrl8);
        }
        
        /// <summary>
        /// Header row style: left-aligned, with the CSS classes "ms-formlabel FixedHeader".
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control20(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Builds the 974 px task grid from a fixed column list. It stores four key values per row
        /// and connects row binding, sorting and selection to the base class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVTask() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();

            this.GVTask = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVTask";
            // Paging is on, so the grid shows one page of its data source at a time.
            @__ctrl.AllowPaging = true;
            // The grid's own pager row is hidden, so the only page controls in this markup are the
            // image buttons in the menu bar.
            @__ctrl.PagerSettings.Visible = false;
            // Sorting is enabled: header clicks on the columns that have a SortExpression raise
            // the Sorting event wired below.
            @__ctrl.AllowSorting = true;
            // Through the standard GridView type, DataKeyNames is set to the four key fields.
            System.Web.UI.WebControls.GridView __ctrl1 = @__ctrl;
            string[] @__ctrl2 = new string[] {
                    "ProjectCode",
                    "OtherCode",
                    "TaskCode",
                    "LunchCode"};
            // The grid keeps ProjectCode, OtherCode, TaskCode and LunchCode for each row in
            // DataKeys, in this order. Handlers can then read a row's identity from
            // DataKeys[rowIndex] even though TaskCode and LunchCode are not shown.
            __ctrl1.DataKeyNames = @__ctrl2;
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // Columns are not generated automatically from the data source; only the eight columns
            // added by __BuildControl__control2 exist.
            @__ctrl.AutoGenerateColumns = false;
            // Sets the extension grid's RowClickEvent to its Select value; selection is handled
            // through the SelectedIndexChanging handler wired below.
            @__ctrl.RowClickEvent = global::AnthemExtensions.RowClickEvent.Select;
            // Columns must be added here, while the grid is being built, so that they exist before
            // data binding or view state is loaded.
            this.__BuildControl__control2(@__ctrl.Columns);
            this.__BuildControl__control20(@__ctrl.HeaderStyle);
            // RowDataBound runs once per bound row, after that row's delete button has been
            // created by the template.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVTask_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVTask_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVTask_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 972 by 200 px detail panel. A scrolling div inside it holds the filter row
        /// above the task grid, so both scroll together.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlPlanificationTasks() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();

            this.PnlPlanificationTasks = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPlanificationTasks";
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Width = new System.Web.UI.WebControls.Unit(972, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.WebControls.WebControl)(@__ctrl)).Height = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the 972 px wide, 205 px high div with automatic scrollbars. Each scroll event
            // calls the client function setScrollPos0.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<div id=""div0"" style=""OVERFLOW: auto; WIDTH: 972px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 205px; BORDER-BOTTOM-STYLE: none""  onscroll=""setScrollPos0();"">
"));
            // The filter panel is appended before the grid, so it renders above it inside the same
            // scrolling div.
            Anthem.Panel __ctrl1 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
"));
            AnthemExtensions.GridView __ctrl2 = this.__BuildControlGVTask();
            @__parser.AddParsedSubObject(__ctrl2);
            // Closes the div after the grid; both children must be appended before this literal.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
</div>    
"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Appends the menu bar, a line break literal and the detail panel to the user control, in
        /// that order. Building either panel also assigns every field of its child controls.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_interfaces_controls_planificationtasks_ascx @__ctrl) {
            // The menu bar is built and added first, so it renders above the detail panel.
            Anthem.Panel __ctrl1 = this.__BuildControlPnlPlanificationsTasksMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
"));
            Anthem.Panel __ctrl2 = this.__BuildControlPnlPlanificationTasks();
            @__parser.AddParsedSubObject(__ctrl2);
        }
        
        /// <summary>
        /// Builds the control tree at framework initialization, before the control's lifecycle
        /// events run. This way the inherited fields and event handlers are in place when the base
        /// class first uses them.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first; the child controls are added only after it.
            base.FrameworkInitialize();
            // Rebuilds the full tree on every request, so the event handlers are attached again
            // each time before postback events are raised.
            this.__BuildControlTree(this);
        }
    }
}
