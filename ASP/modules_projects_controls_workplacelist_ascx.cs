/*
 * Builds, in a fixed order, the child controls and static HTML of a work-place list: a menu bar
 * with image buttons, status labels and a menu, then a scrollable div that holds a row of filter
 * text boxes above a sortable, paged grid. FrameworkInitialize calls __BuildControlTree, which
 * calls one builder per control. Each builder creates its control, stores it in a field inherited
 * from Modules_Projects_Controls_WorkPlaceList, applies the page's stylesheet skin and sets its
 * properties, and the tree method then adds it. Every click, sort, select, row-bound and menu
 * event is wired to a handler in that base class, so the behaviour lives there and this class only
 * lays out and wires the controls.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;
    /// <summary>
    /// Control class for WorkPlaceList.ascx, in the form of the other compiled controls: the compiled
    /// WorkPlaces page names this type. It builds the controls of WorkPlaceList.ascx.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_workplacelist_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_WorkPlaceList {
        /// <summary>
        /// These fields hold the grid's column objects and styles. The column builders below store
        /// each new TemplateField, each BoundField and the per-row delete button in the matching
        /// field before the object is added to the grid.
        /// </summary>
        private global::System.Web.UI.WebControls.PagerSettings _bctrl_2;
        private global::System.Web.UI.WebControls.DataControlFieldCollection _bctrl_3;
        private global::System.Web.UI.WebControls.TemplateField _bctrl_4;
        private global::Anthem.ImageButton _bctrl_6;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_7;
        private global::System.Web.UI.WebControls.BoundField _bctrl_8;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_9;
        private global::System.Web.UI.WebControls.BoundField _bctrl_10;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_11;
        private global::System.Web.UI.WebControls.BoundField _bctrl_12;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_13;
        private global::System.Web.UI.WebControls.BoundField _bctrl_14;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_15;
        private global::System.Web.UI.WebControls.BoundField _bctrl_16;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_17;
        private global::System.Web.UI.WebControls.BoundField _bctrl_18;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_19;
        private global::System.Web.UI.WebControls.BoundField _bctrl_20;
        private global::System.Web.UI.WebControls.BoundField _bctrl_21;
        private global::System.Web.UI.WebControls.TableItemStyle _bctrl_22;
        /// <summary>
        /// Sets the app-relative path of the .ascx markup, which the framework uses to resolve
        /// relative URLs, such as ~ paths, inside this control.
        /// </summary>
        public modules_projects_controls_workplacelist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/WorkPlaceList.ascx";
        }
        /// <summary>
        /// Adds the top-level children in render order: the menu panel, the opening of a 797 × 417
        /// pixel scrolling div, the filter panel, the grid, and then the closing div tag. Each
        /// control is built before it is added. The builder is what assigns the field that the next
        /// AddParsedSubObject call reads, so swapping the two calls would add whatever the field
        /// held before, not the new control.
        /// </summary>
        private void @__BuildControlTree(modules_projects_controls_workplacelist_ascx @__ctrl) {
            this.@__BuildControlPnlMenu();
            // Children go in through IParserAccessor.AddParsedSubObject, the same entry point the
            // page parser uses. Literal HTML and server controls therefore end up interleaved in
            // the Controls collection in exactly this order.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.PnlMenu);
            // This div is plain HTML, not a server control. Its overflow:auto lets the
            // 1599-pixel-wide filter panel and grid scroll inside a 797-pixel window, and every
            // scroll calls a client-side function named setScrollPos().
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n<div style=\"width: 797px; height: 417px; overflow: auto; border-top-style: none;" +
                        "\n    border-right-style: none; border-left-style: none; border-bottom-style: non" +
                        "e;\"\n    id=\"div1\" onscroll=\"setScrollPos();\">\n    "));
            // The filter panel sits inside the scrolling div directly above the grid, so its text
            // boxes scroll sideways together with the grid's columns.
            this.@__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(this.PnlFilter);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            // The grid is the last child inside the div. Its builder also fills the columns, pager
            // settings and header style before the grid is added here.
            this.@__BuildControlGVWorkPlaces();
            @__parser.AddParsedSubObject(this.GVWorkPlaces);
            // Closes the div opened before the filter panel. The opening and closing tags sit in
            // separate literals, so they must stay paired if children are reordered.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n</div>\n"));
        }
        /// <summary>
        /// Builds the 797-pixel menu bar as a one-row HTML table. The first cell holds the seven
        /// image buttons, the second the three status labels, the third is empty, and the last
        /// holds the MnuWorkPlaces menu. The caller ignores the returned panel and reads
        /// this.PnlMenu instead.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            // SkinID is set before ApplyStyleSheetSkin because the skin lookup uses it. Properties
            // assigned afterwards, such as Width here, override whatever the stylesheet skin set.
            // Every builder in this class that sets a SkinID keeps this order.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(797D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and its first cell. The cell is 250 pixels wide and holds the export
            // button and the six navigation buttons one after another.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 797px; heigh" +
                        "t: 20px;\">\n        <tr>\n            <td style=\"height: 20px; width: 250px\" valig" +
                        "n=\"middle\">\n                "));
            // Each button builder runs just before its field is added, for the same reason as in
            // __BuildControlTree. The whitespace literals between the buttons only keep the
            // markup's spacing.
            this.@__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(this.ImgBtnExport);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(this.ImgBtnDebut);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(this.ImgBtnPrevPage);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(this.ImgBtnPrés);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(this.ImgBtnSuiv);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(this.ImgBtnNextPage);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(this.ImgBtnFin);
            // Closes the button cell and opens the status cell. That cell is declared 22 pixels
            // high, while the other cells of this row use 20.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td style=\"height: 22px;\" valign=\"top\" align=\"left" +
                        "\">\n                "));
            this.@__BuildControlLblStatus();
            @__parser.AddParsedSubObject(this.LblStatus);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(this.LblSeparator);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
            this.@__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(this.LblNbrItem);
            // An empty 300-pixel cell separates the status labels from the right-aligned menu
            // cell. The menu cell is declared 0 pixels wide, so a browser sizes it from the menu
            // inside it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td style=\"width: 300px; height: 20px;\" align=\"lef" +
                        "t\" valign=\"middle\">\n            </td>\n            <td valign=\"top\" style=\"height" +
                        ": 20px; width: 0px\" align=\"right\">\n                "));
            // The menu is the last control in the bar and is followed only by the literal that
            // closes the row, table and panel content.
            this.@__BuildControlMnuWorkPlaces();
            @__parser.AddParsedSubObject(this.MnuWorkPlaces);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n        </tr>\n    </table>\n"));
            return @__ctrl;
        }
        /// <summary>
        /// Like the six buttons after it, this is an Anthem ImageButton whose Click goes to a
        /// handler in the base class. No ImageUrl is set here, so any image it shows comes through
        /// the skin named by SkinID.
        /// </summary>
        private global::Anthem.ImageButton @__BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnDebut() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // The skin ID differs from the control ID. The image is chosen by SkinID alone, so
            // renaming the ID does not change the image, and renaming the skin entry means
            // changing this string.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnPrés() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnFin() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        /// <summary>
        /// The three status labels share the LblStandard skin and then override it with white
        /// 10-pixel text. The overrides win because they are set after ApplyStyleSheetSkin.
        /// </summary>
        private global::Anthem.Label @__BuildControlLblStatus() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStatus";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            // With AutoUpdateAfterCallBack on, Anthem sends this label's fresh HTML back after
            // each callback, so text changed during a callback reaches the browser without a full
            // postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        private global::Anthem.Label @__BuildControlLblSeparator() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSeparator";
            // The separator starts with empty text but a fixed 10-pixel width, so it keeps space
            // between LblStatus and LblNbrItem even while nothing is written into it.
            @__ctrl.Text = "";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        private global::Anthem.Label @__BuildControlLblNbrItem() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        /// <summary>
        /// The menu has no SkinID, so ApplyStyleSheetSkin applies the theme's default skin for its
        /// type, if one exists. No items are added here.
        /// </summary>
        private global::skmMenu.Menu @__BuildControlMnuWorkPlaces() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MnuWorkPlaces = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuWorkPlaces";
            // Each item click goes to MWorkPlaces_MenuItemClick. That handler name differs from
            // the control ID MnuWorkPlaces, so searching by the ID alone will not find it.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MWorkPlaces_MenuItemClick);
            return @__ctrl;
        }
        /// <summary>
        /// Builds the filter row as a one-row table of six FilterTextBox cells, each followed by a
        /// 20-pixel cell holding a filter button. The cells line up with the grid columns below:
        /// 200 + 20 = 220 covers the 20-pixel delete column plus the 200-pixel name column. The
        /// later pairs, 150 + 20 three times, 160 + 20 and 669 + 20, match the 170, 170, 170, 180
        /// and 689-pixel columns beneath them.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlFilter() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            // The panel is 1599 pixels wide, which equals the grid width and the sum of the filter
            // cells (220 + 170 + 170 + 170 + 180 + 689 = 1599). Widening any filter or column
            // therefore means adjusting this width, the grid's Width and the matching column
            // together.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1599D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.BackColor = System.Drawing.Color.White;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table sets only a height. Its total width comes from the fixed cell widths that
            // follow, not from the panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\n" +
                        "            <tr>\n                <td style=\"width: 200px; height: 20px\">\n       " +
                        "             "));
            // Each text box is built and added before its filter button, matching left-to-right
            // order on screen.
            this.@__BuildControlTxtFilterInterveningName();
            @__parser.AddParsedSubObject(this.TxtFilterInterveningName);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\n                    "));
            this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(this.ImgBtnFilter1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 150px; height: 20px\">\n  " +
                        "                  "));
            this.@__BuildControlTxtFilterStructType();
            @__parser.AddParsedSubObject(this.TxtFilterStructType);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\n                    "));
            this.@__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(this.ImgBtnFilter2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 150px; height: 20px\">\n  " +
                        "                  "));
            this.@__BuildControlTxtFilterCorporateName();
            @__parser.AddParsedSubObject(this.TxtFilterCorporateName);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\n                    "));
            this.@__BuildControlImgBtnFilter6();
            @__parser.AddParsedSubObject(this.ImgBtnFilter6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 150px; height: 20px\">\n  " +
                        "                  "));
            this.@__BuildControlTxtFilterGeographicalSector();
            @__parser.AddParsedSubObject(this.TxtFilterGeographicalSector);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\n                    "));
            this.@__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(this.ImgBtnFilter5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 160px; height: 20px\">\n  " +
                        "                  "));
            this.@__BuildControlTxtFilterPhone();
            @__parser.AddParsedSubObject(this.TxtFilterPhone);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\n                    "));
            this.@__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(this.ImgBtnFilter3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 669px; height: 20px\">\n  " +
                        "                  "));
            this.@__BuildControlTxtFilterAddressComplete();
            @__parser.AddParsedSubObject(this.TxtFilterAddressComplete);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n                <td style=\"width: 20px; height: 20px\" vali" +
                        "gn=\"middle\" align=\"center\">\n                    "));
            this.@__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(this.ImgBtnFilter4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </td>\n            </tr>\n        </table>\n    "));
            return @__ctrl;
        }
        /// <summary>
        /// This box is 200 pixels, as wide as the name column. Together with the 20-pixel button
        /// cell after it, the pair also covers the 20-pixel delete column at the grid's left edge.
        /// </summary>
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterInterveningName() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterInterveningName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterInterveningName";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        /// <summary>
        /// All six filter buttons use the ImgBtnFilter skin and the same Click handler,
        /// ImgBtnFilter1_Click. That handler receives clicks from every one of them and can tell
        /// them apart through its sender argument.
        /// </summary>
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterStructType() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterStructType = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterStructType";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            // This button is wired to ImgBtnFilter1_Click like the other filter buttons, not to a
            // handler named after itself.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCorporateName() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterCorporateName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCorporateName";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        /// <summary>
        /// Button numbers do not follow screen order: from left to right the buttons are
        /// ImgBtnFilter1, 2, 6, 5, 3 and 4. Any code that finds a button by ID has to use these
        /// exact names.
        /// </summary>
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterGeographicalSector() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterGeographicalSector = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterGeographicalSector";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterPhone() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterPhone = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPhone";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(160D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        /// <summary>
        /// The address box is 669 pixels. With its 20-pixel button cell it spans the 689-pixel
        /// AddressComplete column below it.
        /// </summary>
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterAddressComplete() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterAddressComplete = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterAddressComplete";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(669D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        /// <summary>
        /// Builds the work-place grid with explicitly declared columns, sorting and paging, and
        /// events wired to base-class handlers. All scalar properties are set first. The three
        /// helper calls at the end then fill the grid's own pager settings, column collection and
        /// header style in place.
        /// </summary>
        private global::AnthemExtensions.GridView @__BuildControlGVWorkPlaces() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVWorkPlaces = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVWorkPlaces";
            // DataKeyNames makes the grid keep InterveningKey, AdrCode and AddressComplete for
            // each row in DataKeys. Handlers such as GVWorkPlaces_SelectedIndexChanging can then
            // read a row's keys by its index. Each bound data item has to expose all three fields.
            @__ctrl.DataKeyNames = new string[] {
                    "InterveningKey",
                    "AdrCode",
                    "AddressComplete"};
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVWorkPlaces_SelectedIndexChanging);
            @__ctrl.HidePagerOnOnePage = false;
            @__ctrl.AllowSorting = true;
            // Paging stays enabled while __BuildControl__bctrl_2 hides the built-in pager row. The
            // page size still limits the rows shown, and moving between pages depends on code
            // setting PageIndex.
            @__ctrl.AllowPaging = true;
            @__ctrl.UseCoolPager = false;
            @__ctrl.AscImage = "";
            // Sorting passes e.SortExpression equal to the clicked column's SortExpression. For
            // every sortable column below, that is the column's DataField name, such as
            // StructTypeLabel for the header labelled StructType.
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVWorkPlaces_Sorting);
            // With generated columns off, only the nine fields added in __BuildControl__bctrl_3
            // appear. Any other fields in the data source are not shown.
            @__ctrl.AutoGenerateColumns = false;
            // RowDataBound fires for each row as it is bound, after that row's cells and its
            // template's delete button have been created.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVWorkPlaces_RowDataBound);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1599D, System.Web.UI.WebControls.UnitType.Pixel);
            // The extension grid's row-click mode is set to DoubleClick.
            @__ctrl.RowClickEvent = ((AnthemExtensions.RowClickEvent)(AnthemExtensions.RowClickEvent.DoubleClick));
            // These helpers receive objects the grid already owns and change them in place. The
            // grid must exist first, which is why the calls come last.
            this.@__BuildControl__bctrl_2(@__ctrl.PagerSettings);
            this.@__BuildControl__bctrl_3(@__ctrl.Columns);
            this.@__BuildControl__bctrl_22(@__ctrl.HeaderStyle);
            return @__ctrl;
        }
        /// <summary>
        /// Hides only the built-in pager row. AllowPaging on the grid is left on.
        /// </summary>
        private void @__BuildControl__bctrl_2(System.Web.UI.WebControls.PagerSettings @__ctrl) {
            @__ctrl.Visible = false;
        }
        /// <summary>
        /// Adds the columns left to right: the delete-button template, six visible bound columns,
        /// then the hidden InterveningKey and AdrCode columns. Cell indexes in each row follow this
        /// order, so the name is cell 1 and the address cell 6, and any code that reads cells by
        /// index depends on it.
        /// </summary>
        private void @__BuildControl__bctrl_3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            this.@__BuildControl__bctrl_4();
            @__ctrl.Add(this._bctrl_4);
            this.@__BuildControl__bctrl_8();
            @__ctrl.Add(this._bctrl_8);
            this.@__BuildControl__bctrl_10();
            @__ctrl.Add(this._bctrl_10);
            this.@__BuildControl__bctrl_12();
            @__ctrl.Add(this._bctrl_12);
            this.@__BuildControl__bctrl_14();
            @__ctrl.Add(this._bctrl_14);
            this.@__BuildControl__bctrl_16();
            @__ctrl.Add(this._bctrl_16);
            this.@__BuildControl__bctrl_18();
            @__ctrl.Add(this._bctrl_18);
            this.@__BuildControl__bctrl_20();
            @__ctrl.Add(this._bctrl_20);
            this.@__BuildControl__bctrl_21();
            @__ctrl.Add(this._bctrl_21);
        }
        private void @__BuildControl__bctrl_5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                    "));
            // A new button is built for every row and _bctrl_6 is overwritten each time, so after
            // binding the field refers only to the last row's button. Per-row handling goes
            // through the sender passed to Row_Deleting.
            this.@__BuildControl__bctrl_6();
            @__parser.AddParsedSubObject(this._bctrl_6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \n                    "));
        }
        private global::Anthem.ImageButton @__BuildControl__bctrl_6() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this._bctrl_6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Every row's button has the ID ImgBtnDelete. Rendered IDs stay distinct because each
            // GridViewRow is a naming container that prefixes the IDs of the controls inside it.
            @__ctrl.ID = "ImgBtnDelete";
            // A click calls Row_Deleting with that row's button as sender. It is an ordinary Click
            // handler, not the grid's RowDeleting event, which nothing here raises.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        /// <summary>
        /// Returns an empty dictionary because the template has no two-way bound controls, so
        /// extracting values from a row yields no entries.
        /// </summary>
        private System.Collections.Specialized.IOrderedDictionary @__ExtractValues__bctrl_5(System.Web.UI.Control @__container) {
            System.Collections.Specialized.OrderedDictionary @__table = new System.Collections.Specialized.OrderedDictionary();
            return @__table;
        }
        private void @__BuildControl__bctrl_4() {
            global::System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TemplateField();
            this._bctrl_4 = @__ctrl;
            // CompiledBindableTemplateBuilder pairs the per-row build method with the extraction
            // method. Instantiating the template for a row calls __BuildControl__bctrl_5 on that
            // row's cell.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__bctrl_5), new System.Web.UI.ExtractTemplateValuesMethod(this.@__ExtractValues__bctrl_5));
            this.@__BuildControl__bctrl_7(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        /// <summary>
        /// A bound column shows its DataField value as text. HeaderText is only the header caption
        /// and need not equal the field name, as the StructType and Address columns show.
        /// </summary>
        private void @__BuildControl__bctrl_8() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_8 = @__ctrl;
            @__ctrl.DataField = "InterveningName";
            @__ctrl.HeaderText = "InterveningName";
            @__ctrl.SortExpression = "InterveningName";
            this.@__BuildControl__bctrl_9(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_9(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        private void @__BuildControl__bctrl_10() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_10 = @__ctrl;
            @__ctrl.DataField = "StructTypeLabel";
            @__ctrl.HeaderText = "StructType";
            @__ctrl.SortExpression = "StructTypeLabel";
            this.@__BuildControl__bctrl_11(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        private void @__BuildControl__bctrl_12() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_12 = @__ctrl;
            @__ctrl.DataField = "CorporateName";
            @__ctrl.HeaderText = "CorporateName";
            @__ctrl.SortExpression = "CorporateName";
            this.@__BuildControl__bctrl_13(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        private void @__BuildControl__bctrl_14() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_14 = @__ctrl;
            @__ctrl.DataField = "GeographicalSectorLabel";
            @__ctrl.HeaderText = "GeographicalSectorLabel";
            @__ctrl.SortExpression = "GeographicalSectorLabel";
            this.@__BuildControl__bctrl_15(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_15(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        private void @__BuildControl__bctrl_16() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_16 = @__ctrl;
            @__ctrl.DataField = "Phone";
            @__ctrl.HeaderText = "Phone";
            @__ctrl.SortExpression = "Phone";
            this.@__BuildControl__bctrl_17(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_17(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        private void @__BuildControl__bctrl_18() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_18 = @__ctrl;
            @__ctrl.DataField = "AddressComplete";
            // The header reads Address while the data field and sort expression stay
            // AddressComplete, so a sort on this column reports AddressComplete.
            @__ctrl.HeaderText = "Address";
            @__ctrl.SortExpression = "AddressComplete";
            this.@__BuildControl__bctrl_19(@__ctrl.ItemStyle);
        }
        private void @__BuildControl__bctrl_19(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(689D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        /// <summary>
        /// InterveningKey and AdrCode are bound in hidden columns. An invisible column sends no
        /// cell to the browser, while both values are also kept per row in DataKeys through
        /// DataKeyNames.
        /// </summary>
        private void @__BuildControl__bctrl_20() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_20 = @__ctrl;
            @__ctrl.DataField = "InterveningKey";
            @__ctrl.Visible = false;
        }
        private void @__BuildControl__bctrl_21() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this._bctrl_21 = @__ctrl;
            @__ctrl.DataField = "AdrCode";
            @__ctrl.Visible = false;
        }
        /// <summary>
        /// Header cells are left aligned and get the ms-formlabel and FixedHeader CSS classes, the
        /// same FixedFilter-style naming used on the filter panel.
        /// </summary>
        private void @__BuildControl__bctrl_22(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = ((System.Web.UI.WebControls.HorizontalAlign)(System.Web.UI.WebControls.HorizontalAlign.Left));
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        /// <summary>
        /// Builds the whole child tree right after the base initialization. Fields the base class
        /// uses, such as GVWorkPlaces, PnlFilter and the labels, are therefore set before that
        /// class's lifecycle handlers run.
        /// </summary>
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
