/*
 * Builds the child controls of the ActionList user control and ties them to fields and event
 * handlers inherited from Modules.Projects.Controls.Modules_Projects_Controls_ActionList.
 * FrameworkInitialize attaches the string resource that the constructor keeps in a static field,
 * then calls __BuildControlTree. That method lays out a menu bar panel, then a scrolling div
 * holding a filter strip and the action grid. Builders for named controls create the control,
 * store it in the inherited field of the same name, apply the page's style sheet skin, set ID and
 * properties, hook events and return it. The caller adds each one to its parent with
 * AddParsedSubObject, between pieces of LiteralControl table markup, so call order is render
 * order; the grid's edit and delete cells come from templates built once per row.
 */
namespace ASP {
    using System.Data.Sql;
    using System.Drawing;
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
    using Anthem;
    using AnthemExtensions;
    using skmMenu;
    
    using System.Web.UI;
    
    
    /// <summary>
    /// The user control served for ~/Modules/Projects/Controls/ActionList.ascx. It declares no
    /// behaviour beyond building its children. Every field it fills, such as GVActions, PnlFilter
    /// and the ImgBtn and TxtFilter controls, and every handler it wires, such as GVActions_Sorting
    /// and ImgBtnFilter1_Click, is inherited from the base class. Renaming or removing one of those
    /// members there breaks the build of this class.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_actionlist_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ActionList {
        
        /// <summary>
        /// Shared by all instances of the control. It stays false until the first constructor has
        /// stored __stringResource and is never reset afterwards, so later constructions skip
        /// ReadStringResource for as long as the static field lives.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the result of ReadStringResource as an untyped object. This class never looks
        /// inside it and only hands it to SetStringResourcePointer in FrameworkInitialize, so it
        /// has to be filled before any instance reaches that method.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Runs for every instance of the control. Apart from setting the virtual path, it only
        /// fills the shared resource on first use; the per-instance child controls are created
        /// later, in FrameworkInitialize, not here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_actionlist_ascx() {
            // The virtual path must match the markup location, because theme skins and relative
            // URLs are resolved against it.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ActionList.ascx";
            // The resource is shared by every instance, so it is read only on the first
            // construction; later instances reuse the stored object. The flag is set after the
            // read, so two first requests running at once may both read it, which only repeats the
            // same work.
            if ((global::ASP.modules_projects_controls_actionlist_ascx.__initialized == false)) {
                global::ASP.modules_projects_controls_actionlist_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_actionlist_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the action grid, stores it in GVActions and returns it without a parent;
        /// __BuildControlTree adds it last, inside the scrolling div. No data source is set here,
        /// so the grid shows no rows until data is assigned to it and bound.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.GridView __BuildControlGVActions() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVActions = @__ctrl;
            // Skins are applied before ID and other properties are set, so values set afterwards
            // override whatever the theme supplies.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVActions";
            // With paging on, the grid renders only one page of the bound rows, and PageIndex
            // picks which page. Because the pager is hidden, nothing on the grid itself changes
            // PageIndex.
            @__ctrl.AllowPaging = true;
            // Paging stays on so the grid slices rows into pages, but its built-in pager is
            // hidden; the image buttons in PnlMenuAction move between pages instead.
            @__ctrl.PagerSettings.Visible = false;
            // With sorting on, the header of each column that has a SortExpression renders as a
            // link, and a click raises Sorting, handled by GVActions_Sorting. The grid has no data
            // source control, so it does not reorder rows itself; the handler has to supply sorted
            // data and rebind.
            @__ctrl.AllowSorting = true;
            // Each row keeps these three values as its key, in this order, so code reading
            // DataKeys by index sees ActionCode at 0, FormCode at 1 and ActionLabel at 2.
            // Reordering this array changes what those indexes return.
            @__ctrl.DataKeyNames = new string[] {
                    "ActionCode",
                    "FormCode",
                    "ActionLabel"};
            // The grid is 1224 pixels wide, while the menu panel and the scrolling div are 974.
            // The div therefore scrolls sideways by up to 1224 - 974 = 250 pixels to reach the
            // right-hand columns.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1224D, System.Web.UI.WebControls.UnitType.Pixel);
            // Only the ten columns built in __BuildControl__control2 appear, and extra fields in
            // the data are ignored. The data must still expose ActionCode, FormCode and
            // ActionLabel, because DataKeyNames reads them from each row during binding.
            @__ctrl.AutoGenerateColumns = false;
            // One click on a row is enough to raise selection, which reaches
            // GVActions_SelectedIndexChanging.
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.OneClick;
            // Columns are added before the header style and event handlers, so the whole column
            // set is in place by the time the grid first binds and raises RowDataBound.
            this.__BuildControl__control2(@__ctrl.Columns);
            this.__BuildControl__control27(@__ctrl.HeaderStyle);
            // RowDataBound fires for header and footer rows as well as data rows, so
            // GVActions_RowDataBound sees every row type while the grid binds.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVActions_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVActions_Sorting);
            // SelectedIndexChanging fires before SelectedIndex changes.
            // GVActions_SelectedIndexChanging can therefore read the target row from the event's
            // NewSelectedIndex, or cancel the change.
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVActions_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the export button, the first control in the menu bar, with its click wired to
        /// ImgBtnExport_Click. No ImageUrl is set here, so the button's picture has to come from
        /// the skin named by SkinID in the page's style sheet theme.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            // SkinID has to be set before ApplyStyleSheetSkin, otherwise the default skin for the
            // control type is applied instead of the named one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnDebut, second in the menu bar, wired to ImgBtnDebut_Click. All seven menu
        /// bar buttons follow the same steps (SkinID, skin, ID, click handler), and each has a
        /// handler of its own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds ImgBtnPrevPage. Its SkinID, ImgBtnPagePrés, is a different string from its ID, so
        /// renaming the button does not change which skin it gets, and the other way round.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The field, ID and SkinID all use the name ImgBtnPrés, with its accented letter. Any code
        /// or markup that refers to this button must use exactly those characters.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds ImgBtnSuiv, placed between ImgBtnPrés and ImgBtnNextPage, with its click wired to
        /// ImgBtnSuiv_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds ImgBtnNextPage. Its skin is looked up by the string ImgBtnPAgeSuiv, not by the
        /// button's ID, so the theme must define a skin under that string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFin, the last button in the first cell of the menu bar, with its click
        /// wired to ImgBtnFin_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds the status label at the start of the middle cell. No Text is set, so it renders
        /// empty until a handler assigns some. The 10 pixel font and white colour are set after the
        /// skin, so they replace any the LblStandard skin provides.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // AutoUpdateAfterCallBack makes Anthem re-render this label after every callback, so
            // text changed in a callback handler reaches the browser without a full postback.
            // LblSeparator and LblNbrItem rely on the same setting.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the spacer label that sits between LblStatus and LblNbrItem. It shares their
        /// skin, font size and colour.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            // The separator starts empty and takes its 10 pixel width from the line below, which
            // spaces the status text away from the item count.
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the count label at the end of the middle cell. It is styled like LblStatus and
        /// likewise starts with no text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the action menu in the right-hand cell of the menu bar. This builder adds no menu
        /// items, and clicks on whatever items the menu holds reach MnuActions_MenuItemClick.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMnuActions() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MnuActions = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuActions";
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuActions_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the menu bar panel and stores it in PnlMenuAction, then fills it with a table.
        /// The panel is 25 pixels tall while its table declares 20, so the panel leaves 5 pixels of
        /// room beneath the table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenuAction() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenuAction = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuAction";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(25D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            // On a Panel, AddParsedSubObject appends to its Controls collection. The literal
            // markup and the controls therefore render in the order they are added here, and
            // moving a call moves that control on the page.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The menu panel is a one-row, three-cell table: navigation and export buttons in a
            // 250 pixel cell, the status and count labels in the middle cell, and the action menu
            // in a 25 pixel right-hand cell. Its 974 pixel width matches the panel width set
            // above.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px;h" +
                        "eight: 20px;\">\r\n        <tr>\r\n            <td style=\"height: 20px;width:250px" +
                        "\" valign=\"middle\" align=\"left\">\r\n            "));
            // The buttons are added in the order they appear left to right: export, first,
            // previous page, previous, next, next page, last.
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The whitespace literals between the buttons render as spaces between inline images,
            // which keeps a small gap between adjacent buttons.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl5;
            @__ctrl5 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl7;
            @__ctrl7 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // This literal closes the button cell and opens the middle cell. That cell has no
            // width of its own and takes what remains of the table: 974 - 250 - 25 = 699 pixels
            // for the three labels.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                </td>\r\n            <td style=\"height: 22px;\" valign" +
                        "=\"top\" align=\"left\">\r\n            "));
            Anthem.Label @__ctrl8;
            @__ctrl8 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__ctrl9;
            @__ctrl9 = this.__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__ctrl10;
            @__ctrl10 = this.__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the label cell and opens the 25 pixel cell that holds MnuActions at the right
            // edge of the bar.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td align=\"right\" style=\"height: 20p" +
                        "x;width:25px\">\r\n                "));
            skmMenu.Menu @__ctrl11;
            @__ctrl11 = this.__BuildControlMnuActions();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the first filter box, above the TimingModeLabel column. It has no SkinID and no
        /// event handler, so typing in it changes nothing until a filter button's click is handled.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterTimingModeLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterTimingModeLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTimingModeLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the button beside the timing mode box. Button numbers do not follow their
        /// position: from left to right the buttons are 3, 0, 1, 2, 4 and 5. They pair with the
        /// TimingModeLabel, ActionLabel, RoleSourceLabel, RoleDestinationLabel, ActivityFlagLabel
        /// and EchantillonFlagLabel boxes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            // ImgBtnFilter3, like every other filter button here, is wired to ImgBtnFilter1_Click,
            // so one handler serves all six filter boxes and cannot tell which button was pressed
            // from the handler alone.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the widest filter box, 364 pixels, which sits above the ActionLabel column. That
        /// column is 384 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterActionLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterActionLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterActionLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(364D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter0. Despite its number, it belongs to the second pair, next to
        /// TxtFilterActionLabel, and it raises ImgBtnFilter1_Click like the other filter buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter0() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter0 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter0";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 180 pixel filter box for the RoleSourceLabel column, the third pair in the
        /// strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterRoleSourceLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterRoleSourceLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterRoleSourceLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter1, the button paired with TxtFilterRoleSourceLabel. Its number
        /// matches the name of the shared handler, but it has no other link to that handler beyond
        /// what the other buttons have.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds the 180 pixel filter box for the RoleDestinationLabel column, the fourth pair in
        /// the strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterRoleDestinationLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterRoleDestinationLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterRoleDestinationLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter2, paired with TxtFilterRoleDestinationLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds the 80 pixel filter box for the ActivityFlagLabel column, the fifth pair and the
        /// narrowest box in the strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterActivityFlagLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterActivityFlagLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterActivityFlagLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter4, paired with TxtFilterActivityFlagLabel. There is no button
        /// numbered 3 here, because ImgBtnFilter3 sits in the first pair.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// Builds the 90 pixel filter box for the EchantillonFlagLabel column, the last pair in the
        /// strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterEchantillonFlagLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterEchantillonFlagLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEchantillonFlagLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(90D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFilter5, the last control in the filter strip, paired with
        /// TxtFilterEchantillonFlagLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the filter strip and stores it in PnlFilter. Its 1224 pixel width matches the
        /// grid, so inside the 974 pixel div both scroll sideways together and each box stays above
        /// its column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            // FixedFilter and FixedHeader, on the grid header style, are the CSS classes that keep
            // the filter strip and the header aligned while the list scrolls.
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1224D, System.Web.UI.WebControls.UnitType.Pixel);
            // The six box cells take 220 + 364 + 180 + 180 + 80 + 90 = 1114 pixels. The button
            // cells set no width, so the table's full width depends on the size of the filter
            // button images.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The filter strip is one table row that pairs each filter box with its button. The
            // box widths of 220, 364, 180, 180, 80 and 90 pixels follow the visible grid columns
            // in the same order.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: " +
                        "20px\">\r\n        <tr>\r\n          <td style=\"width: 220px; height: 20px\">\r\n  " +
                        "          "));
            AnthemExtensions.FilterTextBox @__ctrl1;
            @__ctrl1 = this.__BuildControlTxtFilterTimingModeLabel();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n         <td valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 364px; height: 20px\">\r\n      " +
                        "      "));
            AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.__BuildControlTxtFilterActionLabel();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnFilter0();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        \r\n         <td style=\"width: 180px; height: 20" +
                        "px\">\r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.__BuildControlTxtFilterRoleSourceLabel();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"height: 20px;width:180px\">\r\n" +
                        "            "));
            AnthemExtensions.FilterTextBox @__ctrl7;
            @__ctrl7 = this.__BuildControlTxtFilterRoleDestinationLabel();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"height: 20px;width:80px\">\r\n   " +
                        "         "));
            AnthemExtensions.FilterTextBox @__ctrl9;
            @__ctrl9 = this.__BuildControlTxtFilterActivityFlagLabel();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__ctrl10;
            @__ctrl10 = this.__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"height: 20px;width:90px\">" +
                        "\r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl11;
            @__ctrl11 = this.__BuildControlTxtFilterEchantillonFlagLabel();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n</tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds one edit button for one grid row, and is called each time the edit template is
        /// instantiated. The button is stored in no field. Each GridViewRow is a naming container,
        /// so the repeated ID ImgBtnEdit still gives every row a distinct client ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControl__control5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            // Setting TemplateControl lets the handler below resolve against this user control
            // even though the button is built inside a row template.
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEdit";
            // Every row gets its own edit button, and all of them raise Row_Editing; the handler
            // has to find which row sent the click from the sender.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills one row's edit cell. The container passed in is the cell the grid creates for this
        /// template, and the button is placed between two whitespace literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control4(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.__BuildControl__control5();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control6(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            // A fixed 20 pixel width keeps the icon column from stretching when the grid is wider
            // than its content.
            __ctrl.Width = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the first grid column, at index 0, which holds the edit button. It sets no
        /// HeaderText or SortExpression, so its header cell is empty and is not a sort link.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control3() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            // The item template is built anew for each data row by calling
            // __BuildControl__control4, so each row gets its own ImgBtnEdit instance. The null
            // argument means no two-way extraction of bound values.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control4), null);
            this.__BuildControl__control6(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds one delete button per row, in the same way as the edit button. It also has a
        /// fixed ID, ImgBtnDelete, that stays distinct on the client because each row is its own
        /// naming container.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControl__control9() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            // Row_Deleting handles the delete button on every row, in the same way Row_Editing
            // handles edit.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills one row's delete cell, placing the button from __BuildControl__control9 between
        /// whitespace literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control8(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.__BuildControl__control9();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Gives the delete column the same fixed 20 pixel width as the edit column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control10(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the second column, at index 1, holding the delete button. Like the edit column it
        /// has no header text and cannot be sorted.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control7() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control8), null);
            this.__BuildControl__control10(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sizes the timing mode column's item cells to 200 pixels. This builder and the others
        /// like it style only the item cells, not the header.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control12(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the column at index 2, which shows TimingModeLabel. Its header text is the field
        /// name itself.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control11() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "TimingModeLabel";
            // Sorting on this column sends TimingModeCode, not the displayed label, so rows order
            // by code.
            @__ctrl.SortExpression = "TimingModeCode";
            @__ctrl.HeaderText = "TimingModeLabel";
            this.__BuildControl__control12(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Zero width for the hidden FormLabel column, so it takes no room if it is ever made
        /// visible.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control14(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the hidden column at index 3. It shows FormLabel and sorts by FormCode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control13() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FormLabel";
            // This column is hidden, yet it stays in the Columns collection and so still counts
            // when cells are addressed by index. Zero width keeps it from taking space if it is
            // ever shown.
            @__ctrl.Visible = false;
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.HeaderText = "Form";
            this.__BuildControl__control14(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control16(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            // The visible column widths are 20 + 20 + 200 + 384 + 200 + 200 + 100 + 100 = 1224
            // pixels, the grid width set in __BuildControlGVActions and the filter panel width.
            __ctrl.Width = new System.Web.UI.WebControls.Unit(384D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the column at index 4, which shows ActionLabel in a 384 pixel cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control15() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ActionLabel";
            // The sort expression here is FormCode, not ActionLabel, so clicking this header
            // raises Sorting with FormCode.
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.HeaderText = "ActionLabel";
            this.__BuildControl__control16(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control18(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the column at index 5. It shows RoleSourceLabel and, unlike the timing mode
        /// column, sorts by that same label.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control17() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "RoleSourceLabel";
            @__ctrl.HeaderText = "RoleSourceLabel";
            @__ctrl.SortExpression = "RoleSourceLabel";
            this.__BuildControl__control18(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control20(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the column at index 6. It shows RoleDestinationLabel and sorts by that label.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control19() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "RoleDestinationLabel";
            @__ctrl.HeaderText = "RoleDestinationLabel";
            @__ctrl.SortExpression = "RoleDestinationLabel";
            this.__BuildControl__control20(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control22(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the column at index 7, a 100 pixel column that shows ActivityFlagLabel and sorts
        /// by it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control21() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ActivityFlagLabel";
            @__ctrl.HeaderText = "ActivityFlagLabel";
            @__ctrl.SortExpression = "ActivityFlagLabel";
            this.__BuildControl__control22(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control24(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the column at index 8, a 100 pixel column that shows EchantillonFlagLabel and
        /// sorts by it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control23() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EchantillonFlagLabel";
            @__ctrl.HeaderText = "EchantillonFlagLabel";
            @__ctrl.SortExpression = "EchantillonFlagLabel";
            this.__BuildControl__control24(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control26(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the last column, at index 9, hidden like the FormLabel column at index 3.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control25() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            // FormCode is kept as a hidden column as well as being one of the data keys.
            @__ctrl.DataField = "FormCode";
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.Visible = false;
            @__ctrl.HeaderText = "Form";
            this.__BuildControl__control26(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Appends the ten columns to the grid's Columns collection in order: the two
        /// TemplateFields first, then eight BoundFields, two of which are hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            // Column order fixes cell indexes: 0 edit, 1 delete, 2 timing mode, 3 hidden form
            // label, 4 action label, 5 source role, 6 destination role, 7 activity flag, 8 sample
            // flag, 9 hidden form code. Code that reads e.Row.Cells[i] depends on this order.
            System.Web.UI.WebControls.TemplateField @__ctrl1;
            @__ctrl1 = this.__BuildControl__control3();
            __ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.TemplateField @__ctrl2;
            @__ctrl2 = this.__BuildControl__control7();
            __ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3;
            @__ctrl3 = this.__BuildControl__control11();
            __ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.BoundField @__ctrl4;
            @__ctrl4 = this.__BuildControl__control13();
            __ctrl.Add(@__ctrl4);
            System.Web.UI.WebControls.BoundField @__ctrl5;
            @__ctrl5 = this.__BuildControl__control15();
            __ctrl.Add(@__ctrl5);
            System.Web.UI.WebControls.BoundField @__ctrl6;
            @__ctrl6 = this.__BuildControl__control17();
            __ctrl.Add(@__ctrl6);
            System.Web.UI.WebControls.BoundField @__ctrl7;
            @__ctrl7 = this.__BuildControl__control19();
            __ctrl.Add(@__ctrl7);
            System.Web.UI.WebControls.BoundField @__ctrl8;
            @__ctrl8 = this.__BuildControl__control21();
            __ctrl.Add(@__ctrl8);
            System.Web.UI.WebControls.BoundField @__ctrl9;
            @__ctrl9 = this.__BuildControl__control23();
            __ctrl.Add(@__ctrl9);
            System.Web.UI.WebControls.BoundField @__ctrl10;
            @__ctrl10 = this.__BuildControl__control25();
            __ctrl.Add(@__ctrl10);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control27(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            // The header style is applied after the columns exist, so it covers every header cell
            // including the template ones.
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Lays out the control's top level: PnlMenuAction, then a literal that opens div0, then
        /// PnlFilter and GVActions inside it, then a literal that closes the div. The div is 974 by
        /// 140 pixels with overflow auto. Its contents are 1224 pixels wide, so it scrolls sideways
        /// at once, and it scrolls vertically when the strip and rows together pass 140 pixels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_actionlist_ascx @__ctrl) {
            Anthem.Panel @__ctrl1;
            // The menu panel is added first and sits outside the scrolling div, so navigation and
            // status stay visible while the list scrolls.
            @__ctrl1 = this.__BuildControlPnlMenuAction();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // The scrolling div holds both the filter strip and the grid, so they scroll together.
            // Its onscroll calls setScrollPos0, which must be defined by the hosting page's script
            // or the browser reports an error on each scroll.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div0\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE:" +
                        " none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 140px; BORDE" +
                        "R-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos0();\">\r\n"));
            Anthem.Panel @__ctrl2;
            @__ctrl2 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            AnthemExtensions.GridView @__ctrl3;
            // The grid is created last; its handlers refer to methods on the base class, which
            // must exist with these exact signatures.
            @__ctrl3 = this.__BuildControlGVActions();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>"));
        }
        
        /// <summary>
        /// Builds this instance's child tree once. Each call to __BuildControlTree appends a full
        /// set of children and reassigns the inherited fields, so calling it a second time would
        /// add a duplicate set.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The string resource read once in the constructor is attached before the tree is
            // built, so the literal markup added below can be resolved from it.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_actionlist_ascx.__stringResource, 0);
            // Building the tree here, after the base initialisation, means every field such as
            // GVActions and the filter boxes is assigned before any page lifecycle event handler
            // can read it.
            this.__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
