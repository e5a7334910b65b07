/*
 * Builds the complete control tree of a user control: a toolbar, then a scrolling area that holds
 * a row of column filters above a pageable, sortable grid. FrameworkInitialize calls
 * __BuildControlTree, which builds the toolbar panel and then a fixed-height div that holds the
 * filter panel and the grid. Each panel builder calls one builder per child control, in render
 * order, and places literal HTML table fragments between them. Every builder stores the control it
 * creates in the matching inherited field and wires its events to inherited handlers. Once the
 * tree exists, the base class can read these controls and react to clicks, sorting, selection and
 * row binding.
 */
namespace ASP {
    
    
    /// <summary>
    /// Subclass of Modules_Editions_Controls_NbALLEffectedVisite that adds only the tree-building
    /// code. Every control field and event handler it references, such as GVEdition or
    /// ImgBtnExport_Click, is declared on that base class and not here.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_editions_controls_nballeffectedvisite_ascx : global::Modules.Editions.Controls.Modules_Editions_Controls_NbALLEffectedVisite {
        
        /// <summary>
        /// Static, so one value is shared by every instance in the application domain. The
        /// constructor sets it to true the first time an instance is created, and no code here ever
        /// resets it.
        /// </summary>
        private static bool @__initialized;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_editions_controls_nballeffectedvisite_ascx() {
            // Tells ASP.NET where the markup for this control lives. The framework resolves
            // "~"-style and relative URLs inside the control against this path, so it must follow
            // the .ascx file if that file moves.
            this.AppRelativeVirtualPath = "~/Modules/Editions/Controls/NbALLEffectedVisite.ascx";
            // Only the first construction passes this test. The block does nothing except set the
            // flag, so later instances go straight on.
            if ((global::ASP.modules_editions_controls_nballeffectedvisite_ascx.@__initialized == false)) {
                global::ASP.modules_editions_controls_nballeffectedvisite_ascx.@__initialized = true;
            }
        }
        
        #region Metodos generados por el generador de control
        /// <summary>
        /// Creates the export button, the first control in the toolbar's left cell. SkinID must be
        /// assigned before ApplyStyleSheetSkin, because that call copies the matching
        /// style-sheet-theme skin onto the control. Anything assigned after the call, here the ID,
        /// overrides the skin. The button is stored in the ImgBtnExport field before it is
        /// returned, so the panel that renders it and the base class that handles it share the same
        /// instance.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // The click is raised on the server in the request sent by the button, and it lands in
            // ImgBtnExport_Click.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the second toolbar button. It follows the same order as the export button: field,
        /// skin, ID, then handler. Only the SkinID, ID and handler differ.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnDebut() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            // The skin must exist in the active theme under this exact SkinID for the button to
            // pick up its image and style.
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the third toolbar button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // SkinID and ID are independent of each other. This button is identified as
            // ImgBtnPrevPage but takes its look from the "ImgBtnPagePrés" skin, so renaming one
            // leaves the other unchanged.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the fourth toolbar button. Its field, ID and handler all use the same accented
        /// spelling, and the ID also becomes part of the client-side id rendered into the page, so
        /// all three must stay spelled alike.
        /// </summary>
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
        
        /// <summary>
        /// Builds the fifth toolbar button, wired to ImgBtnSuiv_Click.
        /// </summary>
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
        
        /// <summary>
        /// Builds the sixth toolbar button, wired to ImgBtnNextPage_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            // As with the previous-page button, the skin name differs from the ID, including its
            // letter case, so look up the theme by this string and not by the ID.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the last toolbar button. The panel builder adds it last, so it renders at the
        /// right end of the button cell.
        /// </summary>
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
        /// Builds the status label in the toolbar's second cell. The 10px font and white text are
        /// assigned after ApplyStyleSheetSkin, so they win over whatever the LblStandard skin sets.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblStatus() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // Makes Anthem re-render this label in every callback response, so server-side changes
            // to its Text reach the browser without a full postback. Without this setting, such
            // changes would not appear until the next full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the separator label. Its text starts empty and its width is fixed at 10px, so it
        /// keeps a gap between the status label and the item-count label even when it shows
        /// nothing.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblSeparator() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            // Also re-rendered on callbacks, so text assigned to it on the server during a
            // callback is shown.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the item-count label, the last of the three labels in the status cell. It uses
        /// the same 10px white styling as the status label and is refreshed after callbacks.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblNbrItem() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the first label in the right-aligned totals cell. Here the ID is set before the
        /// font settings; that order does not matter. What matters is that both come after
        /// ApplyStyleSheetSkin, so bold, 10px and white all override the skin.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblTotalNbV0() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblTotalNbV0 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTotalNbV0";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the second totals label. It differs from its neighbour in two ways: its font is
        /// 11px, and no ForeColor is set. Its text colour therefore comes from the LblStandard skin
        /// or, if the skin sets none, from the page.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDataTotalNbV0() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDataTotalNbV0 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataTotalNbV0";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11, global::System.Web.UI.WebControls.UnitType.Pixel));
            // Refreshed after callbacks like the other labels, so a total computed during a
            // callback is shown straight away.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the toolbar panel, a 976x20px box holding a one-row table of four cells. The cell
        /// widths 320 + 300 + 56 + 300 add up to 976, the panel's width, so widening one cell
        /// without narrowing another makes the table overflow the panel. The first cell holds the
        /// export and six navigation buttons. The second holds the three status labels, the third
        /// is empty spacing, and the fourth, right-aligned, holds the two totals labels.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenuEditionDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenuEditionDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuEditionDetail";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(976, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends each object to the panel's child controls in call order,
            // and they render in that order. Moving a call therefore moves the control in the
            // HTML, and a control placed between the wrong literals would land outside its
            // intended <td>.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table, its only row and the 320px left-aligned button cell. The cell stays
            // open until the literal added after the last button.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 976px; " +
                        "height: 20px\">\r\n            <tr>\r\n            <td style=\"height: 20px;width:320p" +
                        "x\" valign=\"middle\" align=\"left\">\r\n            "));
            global::Anthem.ImageButton @__ctrl1;
            // The builder both returns the button and sets the ImgBtnExport field, so the instance
            // added here is the one the base class sees.
            @__ctrl1 = this.@__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Whitespace literals between the buttons reproduce the line breaks of the markup. In
            // the browser they render as small gaps between the inline images.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl5;
            @__ctrl5 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl7;
            @__ctrl7 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the button cell and opens the 300px status cell, which is aligned to the top
            // rather than the middle.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("                </td>\r\n            <td style=\"height: 20px;width: 300" +
                        "px\" valign=\"top\" align=\"left\">\r\n            "));
            global::Anthem.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the status cell, writes the empty 56px spacer cell, and opens the 300px
            // right-aligned totals cell.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"height: 20px;width: 56px\">\r\n       " +
                        "    \r\n        </td>\r\n        <td style=\"width: 300px; height: 20px" +
                        "\" valign=\"top\" align=\"right\">\r\n        "));
            global::Anthem.Label @__ctrl11;
            @__ctrl11 = this.@__BuildControlLblTotalNbV0();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::Anthem.Label @__ctrl12;
            @__ctrl12 = this.@__BuildControlLblDataTotalNbV0();
            @__parser.AddParsedSubObject(@__ctrl12);
            // Closes the totals cell, the row and the table. The panel itself is closed by ASP.NET
            // when it renders.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n            </tr>\r\n        </table>\r\n "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the first filter box, 66px wide. No SkinID is set, so ApplyStyleSheetSkin applies
        /// the theme's default skin for FilterTextBox, if the theme defines one.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterProject() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterProject = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterProject";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(66, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the first filter button. This button and the six later filter buttons all attach
        /// ImgBtnFilter1_Click, so that one handler serves every column filter. Any change to it
        /// affects all seven buttons, and it can only tell them apart by examining the sender.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the second filter box. Its 130px width plus the 20px button cell beside it gives
        /// 150, the width of the second grid column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCoordinator() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterCoordinator = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCoordinator";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(130, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            // Attaches the shared ImgBtnFilter1_Click handler; there is no separate handler for
            // this button.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the third filter box. 230 + 20 = 250, matching the DestinationInformation column
        /// width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEducator() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterEducator = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEducator";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(230, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the fourth filter box. 190 + 20 = 210, matching the DoctorName column width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterDoctor() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterDoctor = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterDoctor";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(190, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the fifth filter box. 60 + 20 = 80, matching the FollowupLabel column width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterVisite() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterVisite = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterVisite";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(60, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the sixth filter box. 80 + 20 = 100, matching the VisiteTypeLabel column width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterTypeVisite() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterTypeVisite = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTypeVisite";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(80, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the seventh filter box, 80px wide. It sits over the Count column, which sets no
        /// width of its own.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtFilterNbVisite() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFilterNbVisite = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterNbVisite";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(80, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter7() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter7 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter7";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the filter row: a white, 976px-wide panel holding a one-row table in which each
        /// filter box is followed by its filter button. Each box plus its button cell adds up to
        /// the width of the grid column in the same position, for example 130 + 20 = 150 for the
        /// second column. This keeps every filter above its column, so changing a grid column width
        /// requires changing the matching box width here. The first button cell sets no width, and
        /// 66 plus a 20px button gives the first column's 86px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlFilter() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            // BackColor is written as an inline style on the panel, so it applies whatever the two
            // CSS classes on the next line contain about background.
            @__ctrl.BackColor = global::System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(15, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(976, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table, its row and the first filter cell.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            <table cellpadding=\"0\" cellspacing=\"0\">\r\n            <tr> " +
                        "   \r\n            <td valign=\"middle\" style=\"height: 20px\">\r\n              " +
                        " "));
            global::AnthemExtensions.FilterTextBox @__ctrl1;
            @__ctrl1 = this.@__BuildControlTxtFilterProject();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("               \r\n             </td> \r\n             <td style=\"height:" +
                        " 20px\" valign=\"middle\">\r\n            "));
            global::Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes the first button cell and opens a centred cell for the second filter box.
            // From here on, every button cell is explicitly 20px wide.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>       \r\n            <td align=\"center\" style=\" height:" +
                        " 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.@__BuildControlTxtFilterCoordinator();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20px\" va" +
                        "lign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            \r\n            </td>  \r\n             <td align=\"center\" style=\" heig" +
                        "ht: 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.@__BuildControlTxtFilterEducator();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20px\" va" +
                        "lign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            \r\n            </td> \r\n            <td align=\"center\" style=" +
                        "\" height: 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl7;
            @__ctrl7 = this.@__BuildControlTxtFilterDoctor();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20px\" va" +
                        "lign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.@__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            \r\n            </td> \r\n            <td align=\"center\" style=" +
                        "\" height: 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl9;
            @__ctrl9 = this.@__BuildControlTxtFilterVisite();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20px\" va" +
                        "lign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl10;
            @__ctrl10 = this.@__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>  \r\n            <td align=\"center\" style=\" heigh" +
                        "t: 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl11;
            @__ctrl11 = this.@__BuildControlTxtFilterTypeVisite();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.@__BuildControlImgBtnFilter6();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>   \r\n            <td align=\"center\" style=\" he" +
                        "ight: 20px\">\r\n                "));
            global::AnthemExtensions.FilterTextBox @__ctrl13;
            @__ctrl13 = this.@__BuildControlTxtFilterNbVisite();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl14;
            @__ctrl14 = this.@__BuildControlImgBtnFilter7();
            @__parser.AddParsedSubObject(@__ctrl14);
            // Closes the last button cell, the row and the table.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            </td>  \r\n           </tr>\r\n        </table>\r\n        \r\n  " +
                        "      "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets only the CSS class of the grid header row. Every other header style property keeps
        /// the value given by the grid's skin.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control6(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Width of the first column's body cells.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control9(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(86, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the first column, bound to each data item's ProjectLabel field. Because
        /// SortExpression equals DataField, clicking this header passes "ProjectLabel" to
        /// GVEdition_Sorting in e.SortExpression. The bound data must expose a field with exactly
        /// this name, or binding fails with an exception at run time.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control8() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ProjectLabel";
            // The header text is the raw field name. It is what the header shows unless other code
            // replaces it, for example while rows are bound.
            @__ctrl.HeaderText = "ProjectLabel";
            @__ctrl.SortExpression = "ProjectLabel";
            this.@__BuildControl__control9(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(150, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the second column, bound to InitialSourceInformation, with 150px body cells that
        /// sit under the second filter box.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control10() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InitialSourceInformation";
            @__ctrl.HeaderText = "InitialSourceInformation";
            @__ctrl.SortExpression = "InitialSourceInformation";
            this.@__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(250, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the third column, bound to DestinationInformation and 250px wide, which matches
        /// the third filter box plus its button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DestinationInformation";
            @__ctrl.HeaderText = "DestinationInformation";
            @__ctrl.SortExpression = "DestinationInformation";
            this.@__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control15(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(210, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the fourth column, bound to DoctorName and 210px wide.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control14() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DoctorName";
            @__ctrl.HeaderText = "DoctorName";
            @__ctrl.SortExpression = "DoctorName";
            this.@__BuildControl__control15(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control17(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(80, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the fifth column, bound to FollowupLabel and 80px wide.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control16() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupLabel";
            @__ctrl.HeaderText = "FollowupLabel";
            @__ctrl.SortExpression = "FollowupLabel";
            this.@__BuildControl__control17(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control19(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the sixth column, bound to VisiteTypeLabel and 100px wide.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control18() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "VisiteTypeLabel";
            @__ctrl.HeaderText = "VisiteTypeLabel";
            @__ctrl.SortExpression = "VisiteTypeLabel";
            this.@__BuildControl__control19(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control21(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control22(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// Builds the Count column. The body cells and the header are both right-aligned, so the
        /// header lines up over the numbers. No width is set, so this column takes whatever width
        /// the table has left.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control20() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Count";
            @__ctrl.HeaderText = "Count";
            @__ctrl.SortExpression = "Count";
            this.@__BuildControl__control21(@__ctrl.ItemStyle);
            this.@__BuildControl__control22(@__ctrl.HeaderStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control24(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// Builds the eighth column, which sets only a 20px, right-aligned item style. It has no
        /// DataField, HeaderText or SortExpression. Without a sort expression its header is not
        /// rendered as a sort link, even though the grid allows sorting.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control23() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            this.@__BuildControl__control24(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the eight fields to the grid's Columns. AutoGenerateColumns is off, so these are
        /// the only columns, and the order of the Add calls is their left-to-right order. That
        /// order also decides which filter box each column sits under, and which cell index any
        /// code reading row.Cells by position will find.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(global::System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            global::System.Web.UI.WebControls.BoundField @__field;
            @__field = this.@__BuildControl__control8();
            @__ctrl.Add(@__field);
            global::System.Web.UI.WebControls.BoundField @__field1;
            @__field1 = this.@__BuildControl__control10();
            @__ctrl.Add(@__field1);
            global::System.Web.UI.WebControls.BoundField @__field2;
            @__field2 = this.@__BuildControl__control12();
            @__ctrl.Add(@__field2);
            global::System.Web.UI.WebControls.BoundField @__field3;
            @__field3 = this.@__BuildControl__control14();
            @__ctrl.Add(@__field3);
            global::System.Web.UI.WebControls.BoundField @__field4;
            @__field4 = this.@__BuildControl__control16();
            @__ctrl.Add(@__field4);
            global::System.Web.UI.WebControls.BoundField @__field5;
            @__field5 = this.@__BuildControl__control18();
            @__ctrl.Add(@__field5);
            global::System.Web.UI.WebControls.BoundField @__field6;
            @__field6 = this.@__BuildControl__control20();
            @__ctrl.Add(@__field6);
            global::System.Web.UI.WebControls.BoundField @__field7;
            @__field7 = this.@__BuildControl__control23();
            @__ctrl.Add(@__field7);
        }
        
        /// <summary>
        /// Hides the built-in pager row. This runs after the grid builder's own
        /// PagerSettings.Visible = false, so this later assignment is the one that takes effect;
        /// changing only the earlier one would not show the pager.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control25(global::System.Web.UI.WebControls.PagerSettings @__ctrl) {
            @__ctrl.Visible = false;
        }
        
        /// <summary>
        /// Builds the grid, 976px wide to match the two panels above it. Paging is enabled but the
        /// pager row is hidden, so page changes must come from server code that sets PageIndex.
        /// Sorting is enabled and goes through GVEdition_Sorting. The builder assigns the GVEdition
        /// field first, so the base class works on this same instance.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.GridView @__BuildControlGVEdition() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GVEdition = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVEdition";
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(976, global::System.Web.UI.WebControls.UnitType.Pixel);
            // With automatic columns off, data fields that are not listed in the Columns builder
            // are never shown.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = global::AnthemExtensions.RowClickEvent.RowClick;
            @__ctrl.AscImage = "";
            @__ctrl.DescImage = "";
            @__ctrl.HidePagerOnOnePage = false;
            @__ctrl.TotalRecordString = "";
            @__ctrl.UseCoolPager = false;
            // The header class and the column list are applied after ApplyStyleSheetSkin, so the
            // header class set here wins over any header style the skin gives.
            this.@__BuildControl__control6(@__ctrl.HeaderStyle);
            this.@__BuildControl__control7(@__ctrl.Columns);
            this.@__BuildControl__control25(@__ctrl.PagerSettings);
            // RowDataBound fires once for each row after it is bound and is where per-row content
            // can be adjusted. Sorting receives the clicked column's SortExpression.
            // SelectedIndexChanging fires before the selection changes, and its handler can cancel
            // the change.
            @__ctrl.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.GVEdition_RowDataBound);
            @__ctrl.Sorting += new global::System.Web.UI.WebControls.GridViewSortEventHandler(this.GVEdition_Sorting);
            @__ctrl.SelectedIndexChanging += new global::System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVEdition_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills this control itself, in render order: first the toolbar panel, then a 976x347px
        /// div with overflow:auto. That div scrolls the filter panel and the grid together and
        /// calls the client function setScrollPos1 on every scroll. Anything added to the div must
        /// be added between the literal that opens it and the literal that closes it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_editions_controls_nballeffectedvisite_ascx @__ctrl) {
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenuEditionDetail();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Opens the scrolling div. Its closing tag comes from the separate literal added after
            // the grid, so the filter panel and the grid must both be added between these two
            // calls.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n <div id=\"div1\" style=\"OVERFLOW:auto; WIDTH: 976px; BORDER-TOP-STYLE:" +
                        " none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 347px; BORDE" +
                        "R-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n            "));
            global::Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::AnthemExtensions.GridView @__ctrl3;
            @__ctrl3 = this.@__BuildControlGVEdition();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the scrolling div; this is the last child of the control.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n     </div>"));
        }
        
        /// <summary>
        /// Runs before the control's Init event. The base implementation runs first, and then the
        /// whole tree is built in a single pass. Until this returns, fields such as GVEdition and
        /// the filter boxes are null, so base-class code that uses them must run in Init or a later
        /// event.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
        #endregion
    }
}
