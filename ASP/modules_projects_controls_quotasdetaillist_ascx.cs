/*
 * Builds the fixed control tree of a user control derived from
 * Modules_Projects_Controls_QuotasDetailList: a toolbar panel of image buttons, labels and a menu,
 * a quotas section with a filter row above a scrolling grid, and a hidden patient section with its
 * own filter row and grid. FrameworkInitialize calls the tree builder, which calls one builder per
 * panel; each panel builder calls one builder per child and places literal HTML table markup
 * between them. Each named builder stores its control in the matching inherited field and hooks
 * events to inherited handlers, so every field is set before the base class's page events run.
 */
namespace ASP {
    /// <summary>
    /// Because this class derives from the code-behind type, every field assigned and every handler
    /// wired below, such as ImgBtnExport or GVQuotasDetail_Sorting, has to be declared in that base
    /// class with at least protected access, or this class will not compile.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_quotasdetaillist_ascx : Modules.Projects.Controls.Modules_Projects_Controls_QuotasDetailList {
        
        /// <summary>
        /// One flag shared by all instances in the application domain: the constructor turns it on
        /// the first time any instance is built, and the constructor's test then fails for every
        /// later instance.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Sets the app-relative path before the control tree exists, so TemplateSourceDirectory,
        /// and with it any relative URL the child controls resolve, points at the folder that holds
        /// QuotasDetailList.ascx.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_quotasdetaillist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/QuotasDetailList.ascx";
            if ((modules_projects_controls_quotasdetaillist_ascx.@__initialized == false)) {
                modules_projects_controls_quotasdetaillist_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the export button and stores it in the inherited ImgBtnExport field before
        /// configuring it, so the field and the tree hold the same instance. Setting SkinID before
        /// ApplyStyleSheetSkin picks the theme skin named ImgBtnExport; every property set after
        /// that call overrides the same property from the skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // Unlike the six toolbar buttons after it, this button does not set
            // AutoUpdateAfterCallBack and keeps the Anthem default for that flag; its click goes
            // to ImgBtnExport_Click on the base class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same build order as the export button: create, store in the field, set SkinID, apply the
        /// skin, then set the remaining properties and hook the click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            // With AutoUpdateAfterCallBack on, Anthem sends this button's fresh rendering back
            // after each callback, so server-side changes to it reach the browser without a full
            // postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The skin name ImgBtnPagePrés differs from the control ID ImgBtnPrevPage; themes match on
        /// SkinID only, so renaming the ID leaves the look unchanged, while renaming the SkinID
        /// needs a matching skin entry.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The field, the ID and the SkinID all carry an accented letter, which C# identifiers
        /// allow; the SkinID must keep that exact spelling to find its skin entry, and the ID ends
        /// up in the rendered client IDs.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fifth of the seven toolbar buttons in render order (ImgBtnExport, ImgBtnDebut,
        /// ImgBtnPrevPage, ImgBtnPrés, ImgBtnSuiv, ImgBtnNextPage, ImgBtnFin); each of them has its
        /// own Click handler with a matching name on the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The SkinID ImgBtnPAgeSuiv, with its capital A, is the string passed to the theme lookup
        /// and is unrelated to the ID ImgBtnNextPage; keep it as it is unless the skin declaration
        /// changes too.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last toolbar button, built the same way as ImgBtnDebut, with callback refresh enabled
        /// and its own ImgBtnFin_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Status label shown in the second toolbar cell. The LblStandard skin is applied first,
        /// and the 10px font and white text are set afterwards, so these two values win over
        /// anything the skin defines for them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Wrapping Unit(10, Pixel) in a FontUnit gives an absolute 10px font size rather than
            // a named size such as Small; the separator and item-count labels repeat this pattern.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // Callback refresh is on, so any text set on this label during an Anthem callback is
            // shown without reloading the page.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Separator label between LblStatus and LblNbrItem in the same cell. Its Text is set to an
        /// empty string and its width to 10px after the skin is applied, so the skin cannot give it
        /// other values for these two properties.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Item-count label, the third in the second cell; it shares the LblStandard skin, the 10px
        /// white font and callback refresh with the two labels before it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Title label in the third cell. It has no AutoUpdateAfterCallBack, so unlike the three
        /// labels above it is not re-sent after a callback. Its ID, colour, bold font and empty
        /// text are all assigned after the skin, so their order among themselves does not matter.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblTitle() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Menu in the fourth toolbar cell. No SkinID is set, so ApplyStyleSheetSkin can only apply
        /// the theme's default skin for skmMenu.Menu, if the theme has one; item clicks go to
        /// MnuQuotasDetail_MenuItemClick.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu @__BuildControlMnuQuotasDetail() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            this.MnuQuotasDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuQuotasDetail";
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuQuotasDetail_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Toolbar panel, 974px wide and 25px tall, with right-aligned content. Its single-row
        /// table has four cells of 250, 304, 400 and 20 pixels, and 250+304+400+20 = 974 matches
        /// the panel's width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlQuotasDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlQuotasDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlQuotasDetail";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(25, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor.AddParsedSubObject in render order. The
            // literal strings carry the opening and closing table tags, so moving a control call
            // without its neighbouring literals would produce broken HTML.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and the first cell, 250px wide, left-aligned and vertically centred,
            // which holds the seven toolbar buttons.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n    " +
                        "        <td style=\"height: 20px;width:250px\" valign=\"middle\" align=\"left\">\r\n    " +
                        "        "));
            // Each builder call creates the control and fills its field before the control is
            // appended; the whitespace literals between the buttons render as spaces between the
            // inline images.
            Anthem.ImageButton @__control1 = this.@__BuildControlImgBtnExport();
            __parser.AddParsedSubObject(@__control1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control2 = this.@__BuildControlImgBtnDebut();
            __parser.AddParsedSubObject(@__control2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control3 = this.@__BuildControlImgBtnPrevPage();
            __parser.AddParsedSubObject(@__control3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control4 = this.@__BuildControlImgBtnPrés();
            __parser.AddParsedSubObject(@__control4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control5 = this.@__BuildControlImgBtnSuiv();
            __parser.AddParsedSubObject(@__control5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control6 = this.@__BuildControlImgBtnNextPage();
            __parser.AddParsedSubObject(@__control6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control7 = this.@__BuildControlImgBtnFin();
            __parser.AddParsedSubObject(@__control7);
            // Closes the button cell and opens the second cell, 304px wide and top-aligned, for
            // the three status labels.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n             </td>\r\n     " +
                        "        <td style=\"width:304px;height: 22px;\" valign=\"top\" align=\"left\">\r\n    " +
                        "        "));
            // The labels render in the order status, separator, item count, so they read left to
            // right in that sequence.
            Anthem.Label @__control8 = this.@__BuildControlLblStatus();
            __parser.AddParsedSubObject(@__control8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__control9 = this.@__BuildControlLblSeparator();
            __parser.AddParsedSubObject(@__control9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__control10 = this.@__BuildControlLblNbrItem();
            __parser.AddParsedSubObject(@__control10);
            // Closes the label cell and opens the 400px right-aligned cell that holds the title
            // label.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n        </td>\r\n            " +
                        "<td align=\"right\" style=\"width:400px; height: 20px;\" valign=\"middle" +
                        "\">\r\n            "));
            Anthem.Label @__control11 = this.@__BuildControlLblTitle();
            __parser.AddParsedSubObject(@__control11);
            // Closes the title cell and opens the narrow 20px cell for the menu.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n\r\n            " +
                        "<td align=\"right\" style=\"width:20px;height: 15px\">\r\n            "));
            skmMenu.Menu @__control12 = this.@__BuildControlMnuQuotasDetail();
            __parser.AddParsedSubObject(@__control12);
            // Closes the last cell, the row and the table, so every tag opened since the start of
            // this panel is matched.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Date filter box, 120px wide to fill the first 120px cell of the filter table. No SkinID
        /// is set, so only a default FilterTextBox skin can apply.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterDate";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter button next to the date box. Its Click is hooked to ImgBtnFilter1_Click, the
        /// handler shared by all four filter buttons in this row; the handler's sender argument is
        /// the button that was actually clicked.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter0() {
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
        /// Quantity filter box, 60px wide to match the 60px cell it sits in.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterQte() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterQte = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterQte";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter button after the quantity box, with the same skin and the same shared
        /// ImgBtnFilter1_Click handler as the other three.
        /// </summary>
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
        
        /// <summary>
        /// Filter box for the name column, 180px wide to match its 180px cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterBy() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterBy = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterBy";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third of the four filter buttons, again routed to ImgBtnFilter1_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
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
        /// Workplace filter box, 537px wide to match its 537px cell, and the widest box in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterWorkPlace() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterWorkPlace = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterWorkPlace";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(537, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last filter button of the quotas row, also routed to ImgBtnFilter1_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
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
        /// Filter row drawn above the quotas grid: a white 954x20 panel with the CSS classes
        /// ms-formlabel and FixedFilter. The four text cells take 120+60+180+537 = 897px, which
        /// leaves 954-897 = 57px for the four button cells, none of which sets a width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnllFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnllFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(954, System.Web.UI.WebControls.UnitType.Pixel);
            // As in the toolbar, literals and controls alternate: a text-box cell, then a button
            // cell, four times over, so each button follows the box it belongs to.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n     " +
                        "   <tr>\r\n           <td style=\"width: 120px; height: 20px\">\r\n        " +
                        "    "));
            AnthemExtensions.FilterTextBox @__control13 = this.@__BuildControlTxtFilterDate();
            __parser.AddParsedSubObject(@__control13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center" +
                        "\">\r\n            "));
            Anthem.ImageButton @__control14 = this.@__BuildControlImgBtnFilter0();
            __parser.AddParsedSubObject(@__control14);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n       \r\n        <td style=\"width: 60" +
                        "px; height: 20px\">\r\n            "));
            AnthemExtensions.FilterTextBox @__control15 = this.@__BuildControlTxtFilterQte();
            __parser.AddParsedSubObject(@__control15);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\"" +
                        ">\r\n            "));
            Anthem.ImageButton @__control16 = this.@__BuildControlImgBtnFilter1();
            __parser.AddParsedSubObject(@__control16);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 180px; height: 20" +
                        "px\">\r\n            "));
            AnthemExtensions.FilterTextBox @__control17 = this.@__BuildControlTxtFilterBy();
            __parser.AddParsedSubObject(@__control17);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\">" +
                        "\r\n            "));
            Anthem.ImageButton @__control18 = this.@__BuildControlImgBtnFilter2();
            __parser.AddParsedSubObject(@__control18);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 537px; height: 20px" +
                        "\">\r\n            "));
            AnthemExtensions.FilterTextBox @__control19 = this.@__BuildControlTxtFilterWorkPlace();
            __parser.AddParsedSubObject(@__control19);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n         <td  valign=\"middle\" align=\"cente" +
                        "r\">\r\n            "));
            Anthem.ImageButton @__control20 = this.@__BuildControlImgBtnFilter3();
            __parser.AddParsedSubObject(@__control20);
            // Closes the filter table; the panel's children are now box, button, box, button, box,
            // button, box, button, in that order.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the edit button placed in every grid row. TemplateControl is set to this user
        /// control so the Row_Editing handler and any relative paths bind here, even though the
        /// button lives inside a row's container. No field stores it, because one instance exists
        /// per row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID ImgBtnEdit repeats in every row; this is allowed because each GridViewRow is
            // a naming container, so the rendered client IDs still differ.
            @__ctrl.ID = "ImgBtnEdit";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the edit column. The grid calls it once for each row it creates,
        /// passing that row's cell as the container, and it appends a whitespace literal, a new
        /// edit button and trailing whitespace.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control6 = this.@__BuildControl__control5();
            __parser.AddParsedSubObject(@__control6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Fixes the edit column's cells at 20px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control6(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Edit column. Its ItemTemplate wraps the method above in a
        /// CompiledBindableTemplateBuilder; the second argument is null, so there is no
        /// extract-values callback and two-way bound values are never read back from this template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control3() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control4), null);
            this.@__BuildControl__control6(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Delete button for each row, built like the edit button but with the ID ImgBtnDelete and
        /// the ImgBtnDeleteGrid skin, and with clicks going to Row_Deleting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control9() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the delete column, called once per row with that row's cell as the
        /// container.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control8(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__control10 = this.@__BuildControl__control9();
            __parser.AddParsedSubObject(@__control10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Delete column cells are 20px wide, the same as the edit column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control10(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Delete column, built the same way as the edit column: a template wrapping the body
        /// method, no extract-values callback and a 20px item width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control7() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control8), null);
            this.@__BuildControl__control10(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Displays LivredDateLabel but sorts by LivredDate: clicking this header raises Sorting
        /// with the SortExpression "LivredDate", not the label field. No item width is set for this
        /// column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control11() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LivredDateLabel";
            @__ctrl.SortExpression = "LivredDate";
            @__ctrl.HeaderText = "LivredDateLabel";
            return @__ctrl;
        }
        
        /// <summary>
        /// Quantity cells are 80px wide and centred.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
        }
        
        /// <summary>
        /// Quantity column; its header text, data field and sort expression are all the literal
        /// LivredQuantity.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LivredQuantity";
            @__ctrl.SortExpression = "LivredQuantity";
            @__ctrl.HeaderText = "LivredQuantity";
            this.@__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Name column cells are 200px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control15(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Name column bound to LivredByName and sortable by the same field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control14() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LivredByName";
            @__ctrl.SortExpression = "LivredByName";
            @__ctrl.HeaderText = "LivredByName";
            this.@__BuildControl__control15(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Workplace column cells are 554px wide, the widest in this grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control17(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(554, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Workplace column, sorted and labelled by its field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control16() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "WorkPlace";
            @__ctrl.SortExpression = "WorkPlace";
            @__ctrl.HeaderText = "WorkPlace";
            this.@__BuildControl__control17(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control19(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// LivredDate column with Visible false: a hidden BoundField emits no header or data cells,
        /// so only the first six columns show. The raw date is still available for each row through
        /// DataKeys, because LivredDate is one of the grid's key names.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control18() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "LivredDate";
            @__ctrl.Visible = false;
            this.@__BuildControl__control19(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the quotas grid's columns; the order here is their index in Columns: 0 edit, 1
        /// delete, 2 LivredDateLabel, 3 LivredQuantity, 4 LivredByName, 5 WorkPlace, 6 LivredDate.
        /// Any code that addresses cells by index depends on this order. The sized columns take
        /// 20+20+80+200+554 = 874px of the grid's 974, which leaves 100px for the unsized date
        /// label column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.TemplateField @__control21 = this.@__BuildControl__control3();
            @__ctrl.Add(@__control21);
            System.Web.UI.WebControls.TemplateField @__control22 = this.@__BuildControl__control7();
            @__ctrl.Add(@__control22);
            System.Web.UI.WebControls.BoundField @__control23 = this.@__BuildControl__control11();
            @__ctrl.Add(@__control23);
            System.Web.UI.WebControls.BoundField @__control24 = this.@__BuildControl__control12();
            @__ctrl.Add(@__control24);
            System.Web.UI.WebControls.BoundField @__control25 = this.@__BuildControl__control14();
            @__ctrl.Add(@__control25);
            System.Web.UI.WebControls.BoundField @__control26 = this.@__BuildControl__control16();
            @__ctrl.Add(@__control26);
            System.Web.UI.WebControls.BoundField @__control27 = this.@__BuildControl__control18();
            @__ctrl.Add(@__control27);
        }
        
        /// <summary>
        /// Header row of the quotas grid, left-aligned and carrying the FixedHeader CSS class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control20(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Builds the quotas grid and stores it in GVQuotasDetail. Paging stays on, so the grid
        /// shows one page of rows at a time, sized by PageSize, while the built-in pager row is
        /// hidden and the grid renders no page links of its own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVQuotasDetail() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVQuotasDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVQuotasDetail";
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            // Each row's DataKey holds these three values and keeps them across postbacks; the
            // bound data must expose all three fields or binding fails.
            @__ctrl.DataKeyNames = new string[] {
                    "LivredDate",
                    "LivredQuantity",
                    "LivredByName"};
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // With AutoGenerateColumns off, only the declared columns appear. The four properties
            // that follow are AnthemExtensions.GridView settings, each given an empty or false
            // value.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.DescImage = "";
            @__ctrl.HidePagerOnOnePage = false;
            @__ctrl.TotalRecordString = "";
            @__ctrl.UseCoolPager = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.Builtin;
            // The columns and the header style are filled in before the event handlers are
            // attached.
            this.@__BuildControl__control2(@__ctrl.Columns);
            this.@__BuildControl__control20(@__ctrl.HeaderStyle);
            // RowDataBound fires for each row during binding, Sorting on header clicks and
            // SelectedIndexChanging when a row is selected; all three handlers belong to the base
            // class.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVQuotasDetail_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVQuotasDetail_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVQuotasDetail_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Quotas section: the filter panel, followed by a 974x135 scrolling div that wraps the
        /// grid. The div's onscroll attribute calls setScrollPos2() in the browser every time that
        /// div scrolls.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnllQuotas() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnllQuotas = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllQuotas";
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__control28 = this.@__BuildControlPnllFilter();
            __parser.AddParsedSubObject(@__control28);
            // The div's overflow: auto gives the grid a scroll bar once its rows are taller than
            // 135px.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div2\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none;" +
                        " BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 135px; BORDER-BOT" +
                        "TOM-STYLE: none\"  onscroll=\"setScrollPos2();\">\r\n"));
            AnthemExtensions.GridView @__control29 = this.@__BuildControlGVQuotasDetail();
            __parser.AddParsedSubObject(@__control29);
            // Closes the scroll div right after the grid, so the grid is the only control inside
            // it.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n </div>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Patient code filter box, 80px wide, in the first cell of the patient filter row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtPatientFilterPatientCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtPatientFilterPatientCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPatientFilterPatientCode";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter button next to the patient code box; all six buttons in this row share the
        /// handler ImgBtnPatientFilter1_Click, which receives the clicked button as sender.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPatientFilter0() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPatientFilter0 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPatientFilter0";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the BayedQuantity column, 130px wide like the next three boxes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtPatientFilterBayedOffred() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtPatientFilterBayedOffred = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPatientFilterBayedOffred";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second patient filter button, skinned and routed like the first.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPatientFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPatientFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPatientFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the TotalOfferedQuantity column, 130px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtPatientFilterTotalOffred() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtPatientFilterTotalOffred = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPatientFilterTotalOffred";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third patient filter button, also routed to ImgBtnPatientFilter1_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPatientFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPatientFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPatientFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the NeededOfferedQuantity column, 130px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtPatientFilterNeededOffred() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtPatientFilterNeededOffred = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPatientFilterNeededOffred";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fourth patient filter button, with the same skin and the same shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPatientFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPatientFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPatientFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the NextOfferedQuantity column, 130px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtPatientFilterNextOffred() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtPatientFilterNextOffred = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPatientFilterNextOffred";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fifth patient filter button, with the same skin and the same shared handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPatientFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPatientFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPatientFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the follow-up date, 250px wide and the widest in the row; its cell sets
        /// only a height, not a width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtPatientFilterNextVisiteDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtPatientFilterNextVisiteDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPatientFilterNextVisiteDate";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sixth and last patient filter button, routed like the other five.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPatientFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPatientFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPatientFilter5";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPatientFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Patient filter row in a white 974x20 panel. The sized text cells take 80+130+130+130+130
        /// = 600px, the six button cells 6x20 = 120px, and the last box is 250px, giving
        /// 600+120+250 = 970px inside the 974px panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlFilterPatient() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilterPatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilterPatient";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // The cells alternate between a text box and a 20px centred button cell, six times
            // over.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height:" +
                        " 20px\">\r\n            <tr>\r\n                <td style=\"width: 80px; height:" +
                        " 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__control30 = this.@__BuildControlTxtPatientFilterPatientCode();
            __parser.AddParsedSubObject(@__control30);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" style=\"width" +
                        ": 20px\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__control31 = this.@__BuildControlImgBtnPatientFilter0();
            __parser.AddParsedSubObject(@__control31);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 130px; height: 2" +
                        "0px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__control32 = this.@__BuildControlTxtPatientFilterBayedOffred();
            __parser.AddParsedSubObject(@__control32);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" style=\"wid" +
                        "th: 20px\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__control33 = this.@__BuildControlImgBtnPatientFilter1();
            __parser.AddParsedSubObject(@__control33);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height: " +
                        "20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__control34 = this.@__BuildControlTxtPatientFilterTotalOffred();
            __parser.AddParsedSubObject(@__control34);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" style=\"wid" +
                        "th: 20px\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__control35 = this.@__BuildControlImgBtnPatientFilter2();
            __parser.AddParsedSubObject(@__control35);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height: " +
                        "20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__control36 = this.@__BuildControlTxtPatientFilterNeededOffred();
            __parser.AddParsedSubObject(@__control36);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" style=\"wid" +
                        "th: 20px\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__control37 = this.@__BuildControlImgBtnPatientFilter3();
            __parser.AddParsedSubObject(@__control37);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n               <td style=\"width: 130px;height: 20p" +
                        "x\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__control38 = this.@__BuildControlTxtPatientFilterNextOffred();
            __parser.AddParsedSubObject(@__control38);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" style=\"wid" +
                        "th: 20px\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__control39 = this.@__BuildControlImgBtnPatientFilter4();
            __parser.AddParsedSubObject(@__control39);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n               <td style=\"height: 20px\">\r\n      " +
                        "              "));
            AnthemExtensions.FilterTextBox @__control40 = this.@__BuildControlTxtPatientFilterNextVisiteDate();
            __parser.AddParsedSubObject(@__control40);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" style=\"wid" +
                        "th: 20px\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__control41 = this.@__BuildControlImgBtnPatientFilter5();
            __parser.AddParsedSubObject(@__control41);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </tabl" +
                        "e>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// PatientCode cells are 100px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control23(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Patient code column, with header text and sort key equal to the field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control22() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientCode";
            @__ctrl.HeaderText = "PatientCode";
            @__ctrl.SortExpression = "PatientCode";
            this.@__BuildControl__control23(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control25(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// Quantity cells are 150px wide and right-aligned; the next three quantity columns use the
        /// same setting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control26(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// BayedQuantity column. HeaderStyle alignment is first set to Center, then the style
        /// builder call sets the same HeaderStyle to Right; the later write wins, so the header
        /// ends up right-aligned over right-aligned 150px cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control24() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "BayedQuantity";
            @__ctrl.HeaderText = "BayedQuantity";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.SortExpression = "BayedQuantity";
            this.@__BuildControl__control25(@__ctrl.HeaderStyle);
            this.@__BuildControl__control26(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control28(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control29(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// TotalOfferedQuantity column: the Center header alignment is overwritten by Right from
        /// the builder called next, so the header and the 150px cells both align right.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control27() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "TotalOfferedQuantity";
            @__ctrl.HeaderText = "TotalOfferedQuantity";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.SortExpression = "TotalOfferedQuantity";
            this.@__BuildControl__control28(@__ctrl.HeaderStyle);
            this.@__BuildControl__control29(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control31(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control32(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// NeededOfferedQuantity column, with the same Center-then-Right header sequence and 150px
        /// right-aligned cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control30() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "NeededOfferedQuantity";
            @__ctrl.HeaderText = "NeededOfferedQuantity";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.SortExpression = "NeededOfferedQuantity";
            this.@__BuildControl__control31(@__ctrl.HeaderStyle);
            this.@__BuildControl__control32(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control34(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control35(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// NextOfferedQuantity column, again ending with a right-aligned header and 150px
        /// right-aligned cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control33() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "NextOfferedQuantity";
            @__ctrl.HeaderText = "NextOfferedQuantity";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.SortExpression = "NextOfferedQuantity";
            this.@__BuildControl__control34(@__ctrl.HeaderStyle);
            this.@__BuildControl__control35(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Follow-up date cells are 274px wide and centred.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control37(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(274, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Follow-up date column. The header shows the literal text, while data and sorting use
        /// NextFollowUpDate; only Center is set on its header, so unlike the quantity columns its
        /// header stays centred.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control36() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.HeaderText = "Date Prochaine visite";
            @__ctrl.DataField = "NextFollowUpDate";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center;
            @__ctrl.SortExpression = "NextFollowUpDate";
            this.@__BuildControl__control37(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Patient grid columns in index order: 0 PatientCode, 1 BayedQuantity, 2
        /// TotalOfferedQuantity, 3 NeededOfferedQuantity, 4 NextOfferedQuantity, 5
        /// NextFollowUpDate. The widths 100+4x150+274 = 974px fill the 974px grid exactly.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control21(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.BoundField @__control42 = this.@__BuildControl__control22();
            @__ctrl.Add(@__control42);
            System.Web.UI.WebControls.BoundField @__control43 = this.@__BuildControl__control24();
            @__ctrl.Add(@__control43);
            System.Web.UI.WebControls.BoundField @__control44 = this.@__BuildControl__control27();
            @__ctrl.Add(@__control44);
            System.Web.UI.WebControls.BoundField @__control45 = this.@__BuildControl__control30();
            @__ctrl.Add(@__control45);
            System.Web.UI.WebControls.BoundField @__control46 = this.@__BuildControl__control33();
            @__ctrl.Add(@__control46);
            System.Web.UI.WebControls.BoundField @__control47 = this.@__BuildControl__control36();
            @__ctrl.Add(@__control47);
        }
        
        /// <summary>
        /// Patient grid header: FixedHeader class and left alignment; columns that set their own
        /// header alignment override this for their header cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control38(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        
        /// <summary>
        /// Builds the patient grid in GVPatient. AllowPaging is not set, so every bound row
        /// renders. The row keys are PatientCode and BreakFlagCode; BreakFlagCode has no column,
        /// yet the bound data must still supply it for DataKeys to be built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVPatient() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVPatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVPatient";
            @__ctrl.AllowSorting = true;
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.DataKeyNames = new string[] {
                    "PatientCode",
                    "BreakFlagCode"};
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.Builtin;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            this.@__BuildControl__control21(@__ctrl.Columns);
            this.@__BuildControl__control38(@__ctrl.HeaderStyle);
            // Handlers for row binding, row selection and header sorting, all on the base class.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVPatient_RowDataBound);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVPatient_SelectedIndexChanging);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVPatient_Sorting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Patient section, built hidden. With Visible false, neither the panel nor anything inside
        /// it renders, but all its children are still created and their fields assigned, so
        /// GVPatient and the filter boxes can be filled before the panel is shown.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlVisibilityPatients() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlVisibilityPatients = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlVisibilityPatients";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // A 974px-wide, 154px-tall div with overflow auto wraps both the filter row and the
            // grid, so they scroll together; its onscroll attribute calls setScrollPos3().
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div3\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none;" +
                        " BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 154px; BORDER-BOT" +
                        "TOM-STYLE: none\"  onscroll=\"setScrollPos3();\">\r\n "));
            Anthem.Panel @__control48 = this.@__BuildControlPnlFilterPatient();
            __parser.AddParsedSubObject(@__control48);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            AnthemExtensions.GridView @__control49 = this.@__BuildControlGVPatient();
            __parser.AddParsedSubObject(@__control49);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the user control with its three top-level panels in render order (toolbar, quotas
        /// section, hidden patient section), separated by line-break literals. Each panel builder
        /// fills its own field and those of its children, so every field is set when this method
        /// returns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_quotasdetaillist_ascx @__ctrl) {
            Anthem.Panel @__control1 = this.@__BuildControlPnlQuotasDetail();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(@__control1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__control2 = this.@__BuildControlPnllQuotas();
            __parser.AddParsedSubObject(@__control2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel @__control3 = this.@__BuildControlPnlVisibilityPatients();
            __parser.AddParsedSubObject(@__control3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
        }
        
        /// <summary>
        /// Runs early in the control's life cycle, before Init. The base implementation runs first,
        /// then the tree is built, so every child control and field exists before any handler on
        /// the base class can reach it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
