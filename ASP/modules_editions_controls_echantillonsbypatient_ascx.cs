/*
 * Builds the fixed control tree of a user control: a toolbar panel, then a scrolling area that
 * holds a filter row and a paged, sortable grid. FrameworkInitialize calls __BuildControlTree,
 * which calls one __BuildControl method per control. Each builder creates its control, stores it
 * in a field inherited from Modules_Editions_Controls_EchantillonsByPatient, applies the page's
 * style sheet skin, sets fixed properties and wires events to handlers in that base class.
 * Controls and literal HTML are appended with AddParsedSubObject, so the order of calls in each
 * builder is the order in which they render. The toolbar, filter panel, grid and scrolling div are
 * all 976 px wide.
 */
namespace ASP {
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using AnthemExtensions;

    
    /// <summary>
    /// This class adds only layout, styling and event wiring. Every field it fills and every
    /// handler it names belongs to the base class, so renaming a member on either side means
    /// editing the other side as well, or the class will not build.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_editions_controls_echantillonsbypatient_ascx : Modules.Editions.Controls.Modules_Editions_Controls_EchantillonsByPatient {
        
        /// <summary>
        /// The flag is static, so it is shared by every instance in the application domain. The
        /// constructor sets it to true on the first construction, and nothing in this class sets it
        /// back.
        /// </summary>
        private static bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_editions_controls_echantillonsbypatient_ascx() {
            // This is the markup path the control answers to. The control resolves its relative
            // URLs against this path, so the string has to match where the .ascx file actually
            // sits.
            this.AppRelativeVirtualPath = "~/Modules/Editions/Controls/EchantillonsByPatient.ascx";
            // Only the first instance ever enters this branch. After that the flag stays true, so
            // later instances skip it.
            if ((modules_editions_controls_echantillonsbypatient_ascx.__initialized == false)) {
                modules_editions_controls_echantillonsbypatient_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the first toolbar button. The field is assigned before any property is set.
        /// SkinID is set before ApplyStyleSheetSkin because the skin is chosen by SkinID at the
        /// moment of that call. A themeable property set after the call overrides the skin's value
        /// for it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // Clicks go to ImgBtnExport_Click in the base class. That method must keep the
            // ImageClickEventHandler signature, with an object sender and ImageClickEventArgs.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Follows the same steps as the export button: SkinID, then skin, then ID, then Click
        /// wired to ImgBtnDebut_Click in the base class.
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
        /// The SkinID here, ImgBtnPagePrés, differs from the control ID, ImgBtnPrevPage. Renaming
        /// the skin entry in the theme means editing this SkinID string, not the ID.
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
        /// The accented character in both the ID and the SkinID is part of the identifier.
        /// FindControl lookups, theme skin entries and the handler name ImgBtnPrés_Click must all
        /// use the same spelling.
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
        /// Builds ImgBtnSuiv with a SkinID equal to its ID and a Click handler of the same name in
        /// the base class.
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
        /// The SkinID ImgBtnPAgeSuiv has a capital A in the middle and does not match the ID
        /// ImgBtnNextPage. The theme's skin entry must carry this same SkinID string for the skin
        /// to be found.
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
        /// Builds the seventh image button, which __BuildControlPnlMenuEditionDetail places after
        /// ImgBtnNextPage in the left toolbar cell.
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
        /// Builds the status label. The LblStandard skin is applied first, then the 10 px font and
        /// the white text color are set, so those two override whatever the skin gives for them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The size is built as a Unit in pixels and wrapped in a FontUnit, so it renders as
            // font-size 10px rather than as a named size.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // Makes Anthem send back this label's new rendering after a callback. Text that a
            // callback handler sets therefore shows up without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds a second label with the same skin, font and color as the status label. It also
        /// gets a fixed 10 px width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            // The label starts with no text. Any text has to be set by code later;
            // AutoUpdateAfterCallBack lets a callback change it on screen.
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds a third label in the same middle cell, with the same 10 px white styling as
        /// LblStatus.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblNbrItem() {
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
        /// ID is set here between the skin and the font. Where ID is set does not matter; what
        /// matters is that styling comes after ApplyStyleSheetSkin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblTotalCount() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblTotalCount = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTotalCount";
            // Bold, 10 px and white, so it matches the other toolbar labels except for its weight.
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// This label is bold and 11 px, one pixel larger than its neighbours. No ForeColor is set
        /// here, so its color comes from the LblStandard skin or the inherited CSS, not the
        /// explicit white used by the other labels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataTotalCount() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataTotalCount = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataTotalCount";
            @__ctrl.Font.Bold = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 976 x 20 px toolbar panel. It holds one table row of four cells: the seven
        /// image buttons, three labels, an empty spacer cell, and the two count labels on the
        /// right.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenuEditionDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenuEditionDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuEditionDetail";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(976, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The cell widths 320 + 300 + 56 + 300 add up to 976 px, the width of the panel and of
            // the table. Widening one cell without narrowing another makes the toolbar wider than
            // the grid below it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
<table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""width: 976px; height: 20px"">
            <tr>
            <td style=""height: 20px;width:320px"" valign=""middle"" align=""left"">
            "));
            // Each child is built and then appended at once. The order of these calls is therefore
            // the left-to-right order of the buttons in the rendered cell.
            Anthem.ImageButton @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl3 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl5 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl6 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl7 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the button cell and opens the 300 px, top-aligned cell that holds the three
            // labels built next.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"                </td>
            <td style=""height: 20px;width: 300px"" valign=""top"" align=""left"">
            "));
            Anthem.Label @__ctrl8 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__ctrl9 = this.__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__ctrl10 = this.__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the label cell, emits the empty 56 px cell, and opens the right-aligned 300
            // px cell for the two count labels. The + joins only split one string across lines.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"height: 20px;width: 056px\">\r\n           \r\n" +
                        "        </td>\r\n        <td style=\"width: 300px; height: 20px\" valign=\"top\" al" +
                        "ign=\"right\">\r\n        "));
            Anthem.Label @__ctrl11 = this.__BuildControlLblTotalCount();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label @__ctrl12 = this.__BuildControlLblDataTotalCount();
            @__parser.AddParsedSubObject(@__ctrl12);
            // Closes the last cell, the row and the table. The panel's own closing tag comes from
            // the panel's rendering, not from this literal.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n        </td>\r\n            </tr>\r\n        </table>\r\n "));
            return @__ctrl;
        }
        
        /// <summary>
        /// No SkinID is set, so ApplyStyleSheetSkin applies the theme's default FilterTextBox skin,
        /// if there is one. The 106 px width is set afterwards and wins over the skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterProject() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterProject = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterProject";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(106, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the filter button that follows the project box. It uses the shared ImgBtnFilter
        /// skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            // All six filter buttons, Filter1 through Filter6, are wired to this same
            // ImgBtnFilter1_Click handler. If that handler needs to know which button fired, it
            // has to inspect the sender.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The patient box is 240 px, which is 20 px less than the 260 px PatientCode column
        /// beneath it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPatient() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterPatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPatient";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(240, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// The filter buttons are not numbered in page order. Filter3 follows the patient box and
        /// Filter2 follows the doctor box, so the IDs cannot be used to infer position.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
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
        /// The doctor box is 230 px, which is 20 px less than the 250 px DoctorName column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterDoctor() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterDoctor = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterDoctor";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(230, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the button after the doctor box. Its handler is again ImgBtnFilter1_Click, not a
        /// handler of its own.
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
        /// The box width is 60 px; with its 20 px button cell that makes the 80 px width of the
        /// FollowupLabel column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterVisite() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterVisite = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterVisite";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the button after TxtFilterVisite. It uses the same skin and the same shared click
        /// handler as the other filter buttons.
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
        /// The box width is 80 px; with its 20 px button cell that makes the 100 px width of the
        /// InitialFollowupDate column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterFollowupDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterFollowupDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterFollowupDate";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the button after the follow-up date box. It uses the shared handler like every
        /// other filter button.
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
        /// The box width is 120 px; with its 20 px button cell that makes 140 px, the width left
        /// for the OfferedQuantity column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterCount() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterCount = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCount";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the last filter button, closing the filter row. It is wired to
        /// ImgBtnFilter1_Click like the other five.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the filter row: a white panel, 15 px tall and 976 px wide. It holds one table row
        /// in which each filter box is followed by its filter button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(15, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(976, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Each box width plus 20 px equals the item width of the grid column in the same
            // position: 106+20=126 for ProjectLabel, 240+20=260 for PatientCode and 230+20=250 for
            // DoctorName. The hidden PatientInformation column renders no cell and has no box, so
            // the row still lines up.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            <table cellpadding=""0"" cellspacing=""0"">
            <tr>    
            <td valign=""middle"" style=""height: 20px"">
               "));
            AnthemExtensions.FilterTextBox @__ctrl1 = this.__BuildControlTxtFilterProject();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"               
             </td> 
             <td style=""height: 20px"" valign=""middle"">
            "));
            Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>  \r\n             <td align=\"center\" style=\" height: 20px\">" +
                        "\r\n                "));
            AnthemExtensions.FilterTextBox @__ctrl3 = this.__BuildControlTxtFilterPatient();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n            </td>      \r\n            <td align=\"center\"" +
                        " style=\" height: 20px\">\r\n                "));
            AnthemExtensions.FilterTextBox @__ctrl5 = this.__BuildControlTxtFilterDoctor();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton @__ctrl6 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n            </td>  \r\n            \r\n            <td align=\"center\"" +
                        " style=\" height: 20px\">\r\n                "));
            AnthemExtensions.FilterTextBox @__ctrl7 = this.__BuildControlTxtFilterVisite();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton @__ctrl8 = this.__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n            </td> \r\n            <td align=\"center\"" +
                        " style=\" height: 20px\">\r\n                "));
            AnthemExtensions.FilterTextBox @__ctrl9 = this.__BuildControlTxtFilterFollowupDate();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton @__ctrl10 = this.__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>  \r\n            <td align=\"center\" style=\" height" +
                        ": 20px\">\r\n                "));
            // The boxes before this one take 126+260+250+80+100 = 816 px, and the last grid column
            // takes 20 px, which leaves 976 − 836 = 140 px. That is the room this box and its
            // button share, matching OfferedQuantity, which sets no width.
            AnthemExtensions.FilterTextBox @__ctrl11 = this.__BuildControlTxtFilterCount();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td style=\"width: 20px; height: 20p" +
                        "x\" valign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton @__ctrl12 = this.__BuildControlImgBtnFilter6();
            @__parser.AddParsedSubObject(@__ctrl12);
            // Closes the last button cell, the row and the table inside the filter panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>   \r\n           </tr>\r\n        </table>\r\n        \r\n        "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Applied to the grid's HeaderStyle, so every header cell gets both CSS classes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// The 126 px item width for the ProjectLabel column. The filter box and button above it
        /// also add up to 126 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control5(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(126, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// DataField, HeaderText and SortExpression are all the same string. A header click
        /// therefore hands GVEdition_Sorting the field name itself as the sort expression.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control4() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ProjectLabel";
            @__ctrl.HeaderText = "ProjectLabel";
            @__ctrl.SortExpression = "ProjectLabel";
            this.__BuildControl__control5(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The 260 px item width for the PatientCode column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the second column, bound to PatientCode, which can be sorted under that same
        /// name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control6() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientCode";
            @__ctrl.HeaderText = "PatientCode";
            @__ctrl.SortExpression = "PatientCode";
            this.__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets a 260 px width for the hidden PatientInformation column. It has no visible effect
        /// while the column stays hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control9(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Visible false keeps this column out of the rendered table, but it stays at index 2 of
        /// Columns. Every column index after it is one higher than its on-screen position.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control8() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientInformation";
            @__ctrl.Visible = false;
            @__ctrl.HeaderText = "PatientInformation";
            @__ctrl.SortExpression = "PatientInformation";
            this.__BuildControl__control9(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The 250 px item width for the DoctorName column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the DoctorName column at index 3, sortable by its field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control10() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DoctorName";
            @__ctrl.HeaderText = "DoctorName";
            @__ctrl.SortExpression = "DoctorName";
            this.__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The 80 px item width for the FollowupLabel column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the FollowupLabel column at index 4, sortable by its field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control12() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupLabel";
            @__ctrl.HeaderText = "FollowupLabel";
            @__ctrl.SortExpression = "FollowupLabel";
            this.__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The 100 px item width for the date column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control15(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the InitialFollowupDate column at index 5, which formats its value as a date.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control14() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InitialFollowupDate";
            // The pattern gives two-digit day, two-digit month and four-digit year. The slash is
            // replaced by the current culture's date separator.
            @__ctrl.DataFormatString = "{0:dd/MM/yyyy}";
            // With HtmlEncode false, the field applies DataFormatString to the raw value and
            // writes the result without HTML encoding.
            @__ctrl.HtmlEncode = false;
            @__ctrl.HeaderText = "InitialFollowupDate";
            @__ctrl.SortExpression = "InitialFollowupDate";
            this.__BuildControl__control15(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Right-aligns the data cells of OfferedQuantity.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control17(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// Right-aligns the OfferedQuantity header so it sits over its right-aligned values.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control18(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// This column sets no width and takes the space left by the others. Both its item style
        /// and its header style are right-aligned by the two helpers above.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control16() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "OfferedQuantity";
            @__ctrl.HeaderText = "OfferedQuantity";
            @__ctrl.SortExpression = "OfferedQuantity";
            this.__BuildControl__control17(@__ctrl.ItemStyle);
            this.__BuildControl__control18(@__ctrl.HeaderStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Gives the last column a 20 px, right-aligned item style. This 20 px is part of the 836
        /// px of fixed widths.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control20(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }
        
        /// <summary>
        /// No DataField, HeaderText or SortExpression is set, so the header is empty and is not a
        /// sort link. Only the item style is configured.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control19() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            this.__BuildControl__control20(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills GVEdition.Columns in display order. With AutoGenerateColumns off, these eight
        /// fields are the only columns, and indexes 0 to 7 follow these Add calls.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.BoundField @__ctrl1 = this.__BuildControl__control4();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.BoundField @__ctrl2 = this.__BuildControl__control6();
            @__ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3 = this.__BuildControl__control8();
            @__ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.BoundField @__ctrl4 = this.__BuildControl__control10();
            @__ctrl.Add(@__ctrl4);
            System.Web.UI.WebControls.BoundField @__ctrl5 = this.__BuildControl__control12();
            @__ctrl.Add(@__ctrl5);
            System.Web.UI.WebControls.BoundField @__ctrl6 = this.__BuildControl__control14();
            @__ctrl.Add(@__ctrl6);
            System.Web.UI.WebControls.BoundField @__ctrl7 = this.__BuildControl__control16();
            @__ctrl.Add(@__ctrl7);
            System.Web.UI.WebControls.BoundField @__ctrl8 = this.__BuildControl__control19();
            @__ctrl.Add(@__ctrl8);
        }
        
        /// <summary>
        /// Hides the pager row again. This is the same setting already made directly in
        /// __BuildControlGVEdition.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control21(System.Web.UI.WebControls.PagerSettings @__ctrl) {
            @__ctrl.Visible = false;
        }
        
        /// <summary>
        /// Builds the grid. It pages and sorts its data, draws its own header styles and columns,
        /// and sends row binding, sorting and selection to base-class handlers.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVEdition() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVEdition = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVEdition";
            // Paging is on but no pager row renders. The grid shows one page of rows, and
            // PageIndex changes only when code sets it.
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(976, System.Web.UI.WebControls.UnitType.Pixel);
            // With automatic columns off, fields in the data source that are not declared in
            // __BuildControl__control3 do not appear.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.Update;
            @__ctrl.AscImage = "";
            @__ctrl.DescImage = "";
            @__ctrl.HidePagerOnOnePage = false;
            @__ctrl.TotalRecordString = "";
            @__ctrl.UseCoolPager = false;
            // The header style, the column list and the pager settings are applied through the
            // helper methods after the scalar properties are set.
            this.__BuildControl__control2(@__ctrl.HeaderStyle);
            this.__BuildControl__control3(@__ctrl.Columns);
            this.__BuildControl__control21(@__ctrl.PagerSettings);
            // Row binding, sorting and selection-changing events go to base-class handlers. Each
            // must keep the matching GridView event handler signature.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVEdition_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVEdition_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVEdition_SelectedIndexChanging);
            return @__ctrl;
        }
        
        /// <summary>
        /// Puts together the whole control: the toolbar panel first, then a literal div that wraps
        /// the filter panel and the grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_editions_controls_echantillonsbypatient_ascx @__ctrl) {
            Anthem.Panel @__ctrl1 = this.__BuildControlPnlMenuEditionDetail();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Opens a div fixed at 976 x 347 px with overflow auto, so the filter panel and grid
            // scroll together inside it while the toolbar above stays in place. Each scroll calls
            // the client function setScrollPos1().
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
 <div id=""div1"" style=""OVERFLOW:auto; WIDTH: 976px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 347px; BORDER-BOTTOM-STYLE: none""  onscroll=""setScrollPos1();"">
            "));
            Anthem.Panel @__ctrl2 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            AnthemExtensions.GridView @__ctrl3 = this.__BuildControlGVEdition();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the div opened before the filter panel. The opening and closing tags sit in
            // separate literals, so any control meant for the scrolling area must be added between
            // them.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     </div>"));
        }
        
        /// <summary>
        /// Runs the base initialization first, then builds the tree on this instance. The inherited
        /// fields such as GVEdition and LblStatus stay null until this method has run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
