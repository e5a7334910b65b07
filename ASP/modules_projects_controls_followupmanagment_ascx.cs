/*
 * Builds the follow-up list control from three parts. A toolbar panel holds navigation, export,
 * source and filter controls. A filter strip holds ten text boxes, each paired with a filter
 * button. A sortable grid of follow-up rows sits below, and the filter strip and grid share a
 * scrollable div. FrameworkInitialize calls __BuildControlTree, which calls one builder per
 * top-level part; nested builders are called inline as their results are added. Each named builder
 * creates a control, stores it in the base-class field of the same name, applies its skin and
 * wires its event to a base-class handler before returning it. The filter cells are sized from the
 * grid column widths so each box sits over its column, and row buttons in template columns are
 * recreated for every grid row.
 */
namespace ASP {

    /// <summary>
    /// Control class for FollowUpManagment.ascx, in the form of the other compiled controls: a compiled page
    /// names this type. It builds the control tree of the markup Modules/Projects/Controls/FollowUpManagment.ascx.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_followupmanagment_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_FollowUpManagment {

        /// <summary>
        /// Sets the app-relative path of the .ascx, so relative URLs inside this control resolve
        /// against Modules/Projects/Controls.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_followupmanagment_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/FollowUpManagment.ascx";
        }

        /// <summary>
        /// The export button is stored in ImgBtnExport before it is returned, so the base class can
        /// reach it even though the caller only adds it to the panel. SkinID comes before
        /// ApplyStyleSheetSkin because that call selects the skin by ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.Click += this.ImgBtnExport_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Starts the navigation group. The panel adds the buttons in the order ImgBtnDebut,
        /// ImgBtnPrevPage, ImgBtnPrés, ImgBtnSuiv, ImgBtnNextPage, ImgBtnFin, and each one raises
        /// its own click handler in the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += this.ImgBtnDebut_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The skin ID ImgBtnPagePrés differs from the control ID, so restyling this button means
        /// editing that skin entry, not one named after ImgBtnPrevPage.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += this.ImgBtnPrevPage_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The control ID and skin ID are both ImgBtnPrés, and clicks go to ImgBtnPrés_Click. The
        /// ID is used exactly as written when the client ID is rendered.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += this.ImgBtnPrés_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Same pattern as the other navigation buttons: the skin ID equals the control ID, and a
        /// click goes to ImgBtnSuiv_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += this.ImgBtnSuiv_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The skin ID ImgBtnPAgeSuiv is not derived from the control ID ImgBtnNextPage, so the two
        /// must be kept in step by hand when either is renamed.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += this.ImgBtnNextPage_Click;
            return @__ctrl;
        }

        /// <summary>
        /// ImgBtnFin is the last control in the first toolbar cell; the literal added after it
        /// closes that cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += this.ImgBtnFin_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 9px size is parsed with the invariant culture, so "9px" reads the same whatever the
        /// server culture is. AutoUpdateAfterCallBack is set so changes to this label's text are
        /// re-rendered after a callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblStatus() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStatus";
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("9px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("White");
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// Has the same look and callback refresh as LblStatus. The two labels share the second
        /// toolbar cell, which is 200px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblNbrItem() {
            Anthem.Label @__ctrl = new Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("9px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("White");
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// The list gets no items in this tree. With AutoCallBack on, changing the selection raises
        /// DrpSourceKey_SelectedIndexChanged at once.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpSourceKey() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpSourceKey = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSourceKey";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("200px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.SelectedIndexChanged += this.DrpSourceKey_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// No event is wired, so typing in this 50px box triggers nothing by itself. Its companion
        /// ImgBtnFilterTop, built next, shares the same toolbar cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.TextBox @__BuildControlTxtFilterTop() {
            Anthem.TextBox @__ctrl = new Anthem.TextBox();
            this.TxtFilterTop = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTop";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("50px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Uses the same ImgBtnFilter skin as the ten column filter buttons, but clicks go to its
        /// own handler, ImgBtnFilterTop_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilterTop() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilterTop = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilterTop";
            @__ctrl.Click += this.ImgBtnFilterTop_Click;
            return @__ctrl;
        }

        /// <summary>
        /// No Text is set, so only the box renders. AutoCallBack makes each toggle raise
        /// ChkStatus_CheckedChanged immediately.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox @__BuildControlChkStatus() {
            Anthem.CheckBox @__ctrl = new Anthem.CheckBox();
            this.ChkStatus = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkStatus";
            @__ctrl.AutoCallBack = true;
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("White");
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.CheckedChanged += this.ChkStatus_CheckedChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Set up like ChkStatus but with a text and its own handler, ChkType_CheckedChanged. Both
        /// check boxes share the fifth toolbar cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox @__BuildControlChkType() {
            Anthem.CheckBox @__ctrl = new Anthem.CheckBox();
            this.ChkType = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkType";
            @__ctrl.AutoCallBack = true;
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("White");
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Text = "01";
            @__ctrl.CheckedChanged += this.ChkType_CheckedChanged;
            return @__ctrl;
        }

        /// <summary>
        /// The menu gets no items in this tree, so anything it shows is added to
        /// MnuFollowUpsManagment at run time. Item clicks go to
        /// MnuFollowUpsManagment_MenuItemClick.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu @__BuildControlMnuFollowUpsManagment() {
            skmMenu.Menu @__ctrl = new skmMenu.Menu();
            this.MnuFollowUpsManagment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuFollowUpsManagment";
            @__ctrl.MenuItemClick += this.MnuFollowUpsManagment_MenuItemClick;
            return @__ctrl;
        }

        /// <summary>
        /// The toolbar panel is 974px wide and 20px high, right-aligned, and holds a one-row table
        /// of six cells: the export and navigation buttons, the two labels, DrpSourceKey,
        /// TxtFilterTop with its button, the two check boxes, and the menu. Each child builder is
        /// called inline as its result is added, so one sequence fixes both creation order and
        /// render order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenuFollowUpsManagment() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnlMenuFollowUpsManagment = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuFollowUpsManagment";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("974px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\n        <tr>\n            <td align=\"left\" style=\"width: 200px; height: 20px;\" valign=\"middle\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnExport());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnDebut());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnPrevPage());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnPrés());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSuiv());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnNextPage());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFin());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td style=\"height: 20px;width:200px\" valign=\"top\" align=\"left\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblStatus());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblNbrItem());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td style=\"width:200px;height: 20px;\" valign=\"middle\" align=\"left\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpSourceKey());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td style=\"width:90px;height: 20px;\" valign=\"middle\" align=\"left\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterTop());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilterTop());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td align=\"left\" style=\"width:250px; height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlChkStatus());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlChkType());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n            <td align=\"right\" style=\"height: 20px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlMnuFollowUpsManagment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n        </tr>\n    </table>\n"));
            // The returned panel becomes the first control child of the user control, outside the
            // scrolling div.
            return @__ctrl;
        }

        /// <summary>
        /// First box of the filter strip. It is 80px inside a 100px cell, and the remaining 20px is
        /// left for ImgBtnFilter1. Every filter box in the strip is 20px narrower than its cell, so
        /// widening a column means changing the cell, the box and the grid column together.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterDate() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterDate";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// ImgBtnFilter2 through ImgBtnFilter10 also attach ImgBtnFilter1_Click. One handler
        /// therefore serves all ten column filter buttons and can tell them apart only through
        /// sender.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 80px box sits in the 100px cell above the PatientCode column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterPatienCode() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterPatienCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPatienCode";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Wired to the shared ImgBtnFilter1_Click, not to a handler of its own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 230px box sits in the 250px cell above the PatientInformation column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlFilterTextpatient() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextpatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextpatient";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("230px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Sits in the third filter cell despite its number. From left to right the buttons run 1,
        /// 2, 10, 3, 4, 5, 7, 8, 9, 6, so the numbers do not give position.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter10() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter10 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter10";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 210px box sits in the 230px cell above the FollowupLabel column, which sorts by
        /// FormCode rather than by the label text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlFilterTextLabel() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("210px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and sits in the fourth filter cell, beside FilterTextLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 80px box sits in the 100px cell above the FollowupStatus column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlFilterTextStatus() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextStatus = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextStatus";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and sits beside FilterTextStatus in the fifth filter cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 300px box sits in the 320px cell above DestinationInformation, the widest column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlFilterTextDestination() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextDestination = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextDestination";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("300px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and sits beside FilterTextDestination in the sixth filter
        /// cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 137px box sits in the 157px cell above the template column that shows
        /// ModifiedDateLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterModifiedDate() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterModifiedDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterModifiedDate";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("137px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and sits beside TxtFilterModifiedDate in the seventh filter
        /// cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter7() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter7 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter7";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 230px box sits in the 250px cell above the SourceInformation column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterlSourceInformation() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterlSourceInformation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterlSourceInformation";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("230px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and sits beside TxtFilterlSourceInformation in the eighth
        /// filter cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter8() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter8 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter8";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 230px box sits in the 250px cell above the InitialSourceInformation column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterInitialSourceInformation() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterInitialSourceInformation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterInitialSourceInformation";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("230px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and sits beside TxtFilterInitialSourceInformation in the
        /// ninth filter cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter9() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter9 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter9";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The 80px box sits in the last, 100px cell above the SourceRole column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlFilterTextSourceRole() {
            AnthemExtensions.FilterTextBox @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextSourceRole = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextSourceRole";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shares ImgBtnFilter1_Click and closes the strip in the last cell, despite its number 6.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.Click += this.ImgBtnFilter1_Click;
            return @__ctrl;
        }

        /// <summary>
        /// The white filter strip is 1890px wide, the same width as the grid, and is a table of
        /// eleven cells whose widths repeat the grid columns. The first cell is empty and spans the
        /// three 20px button columns (3 × 20 = 60px). Each later cell matches one data column, for
        /// example 320px over DestinationInformation. Reordering grid columns without reordering
        /// these cells puts the filters over the wrong columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnllFilter() {
            Anthem.Panel @__ctrl = new Anthem.Panel();
            this.PnllFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllFilter";
            @__ctrl.BackColor = System.Drawing.ColorTranslator.FromHtml("White");
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("1890px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\n        <tr>\n        <td style=\"width: 60px\"></td>\n        <td style=\"width: 100px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter1());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 100px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterPatienCode());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter2());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 250px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlFilterTextpatient());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter10());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 230px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlFilterTextLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter3());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 100px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlFilterTextStatus());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter4());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 320px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlFilterTextDestination());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter5());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 157px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterModifiedDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter7());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 250px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterlSourceInformation());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter8());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 250px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtFilterInitialSourceInformation());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter9());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 100px\">"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlFilterTextSourceRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFilter6());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        </tr>\n    </table>\n"));
            // The returned strip is added inside the scrolling div ahead of the grid, so it
            // scrolls sideways with the grid columns it labels.
            return @__ctrl;
        }

        /// <summary>
        /// Row edit button, 15 by 15px. TemplateControl is set to this so the button resolves its
        /// Row_Editing handler and relative paths against this user control, even though it is
        /// created inside the grid. Every row gets a copy with ID ImgBtnEdit, and each row acts as
        /// a naming container, which keeps the client IDs distinct.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control41() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEdit";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("15px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("15px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Click += this.Row_Editing;
            return @__ctrl;
        }

        /// <summary>
        /// Template body for the first column. The grid calls it once per row, adding a fresh edit
        /// button to that row's cell each time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control40(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control41());
        }

        /// <summary>
        /// First grid column, 20px wide, with no header text or sort expression.
        /// CompiledTemplateBuilder wraps __BuildControl__control40 so the grid can instantiate it
        /// per row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control39() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control40));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Row delete button, set up like the edit button but with skin ImgBtnDeleteGrid and clicks
        /// going to Row_Deleting. Each row's copy raises the same handler, so the row is known only
        /// through sender.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control44() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("15px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("15px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Click += this.Row_Deleting;
            return @__ctrl;
        }

        /// <summary>
        /// Template body for the second column; adds one delete button per row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control43(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control44());
        }

        /// <summary>
        /// Second grid column, 20px, holding the delete buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control42() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control43));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Row form-request button, 15 by 15px, with skin ImgBtnFormRequestGrid; clicks go to
        /// Row_FormRequest.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control47() {
            Anthem.ImageButton @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnFormRequestGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFormRequest";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("15px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("15px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Click += this.Row_FormRequest;
            return @__ctrl;
        }

        /// <summary>
        /// Template body for the third column; adds one form-request button per row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control46(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control47());
        }

        /// <summary>
        /// Third and last 20px button column; together the three button columns fill the 60px empty
        /// cell of the filter strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control45() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control46));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shows FollowupDateLabel but sorts by FollowupDate. A header click therefore passes
        /// FollowupDate, not the displayed field, to GVFollowUpsManagment_Sorting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control48() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupDateLabel";
            @__ctrl.HeaderText = "FollowupDateLabel";
            @__ctrl.SortExpression = "FollowupDate";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// The header reads Patient, while the field, sort expression and the filter box above are
        /// all keyed to PatientCode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control49() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientCode";
            @__ctrl.HeaderText = "Patient";
            @__ctrl.SortExpression = "PatientCode";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// 250px, matching the cell holding FilterTextpatient above it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control50() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientInformation";
            @__ctrl.HeaderText = "PatientInformation";
            @__ctrl.SortExpression = "PatientInformation";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Shows FollowupLabel but sorts by FormCode, so sorting by this column does not follow the
        /// label's alphabetical order unless the two agree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control51() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupLabel";
            @__ctrl.HeaderText = "FollowupLabel";
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("230px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Status column, 100px, with field and sort expression both FollowupStatus.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control52() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupStatus";
            @__ctrl.HeaderText = "FollowupStatus";
            @__ctrl.SortExpression = "FollowupStatus";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Destination column, 320px, matching the widest filter cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control53() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DestinationInformation";
            @__ctrl.HeaderText = "DestinationInformation";
            @__ctrl.SortExpression = "DestinationInformation";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// One label per row. Its DataBinding handler reads ModifiedDateLabel from the data item of
        /// its BindingContainer, which is the grid row. Convert.ToString turns a null value into an
        /// empty string, while DataBinder.Eval throws if the data item has no field of that name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControl__control56() {
            Anthem.Label @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUpdateLabel";
            @__ctrl.DataBinding += delegate(object sender, System.EventArgs e) { Anthem.Label target = (Anthem.Label)sender; target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(((System.Web.UI.IDataItemContainer)target.BindingContainer).DataItem, "ModifiedDateLabel")); };
            return @__ctrl;
        }

        /// <summary>
        /// Template body for the modified-date column; adds one bound label per row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control55(System.Web.UI.Control @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControl__control56());
        }

        /// <summary>
        /// A template column, not a bound field, so it can show ModifiedDateLabel while sorting by
        /// ModifiedDate. No header text is set.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control54() {
            System.Web.UI.WebControls.TemplateField @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.SortExpression = "ModifiedDate";
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control55));
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("157px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Source column, 250px; field and sort expression are both SourceInformation.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control57() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SourceInformation";
            @__ctrl.HeaderText = "SourceInformation";
            @__ctrl.SortExpression = "SourceInformation";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Initial source column, 250px, matching the cell holding
        /// TxtFilterInitialSourceInformation.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control58() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InitialSourceInformation";
            @__ctrl.HeaderText = "InitialSourceInformation";
            @__ctrl.SortExpression = "InitialSourceInformation";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Last column, 100px, above which FilterTextSourceRole sits.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control59() {
            System.Web.UI.WebControls.BoundField @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SourceRole";
            @__ctrl.HeaderText = "SourceRole";
            @__ctrl.SortExpression = "SourceRole";
            @__ctrl.ItemStyle.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// AllowPaging stays on while the pager row is hidden, so the grid still shows one page at
        /// a time, but the page changes only when code sets it. Each row stores the seven
        /// DataKeyNames fields in DataKeys, and the data source must supply every one of them or
        /// binding throws. The width is 1890px, the same as the filter strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVFollowUpsManagment() {
            AnthemExtensions.GridView @__ctrl = new AnthemExtensions.GridView();
            this.GVFollowUpsManagment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVFollowUpsManagment";
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowPaging = true;
            @__ctrl.AllowSorting = true;
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.DataKeyNames = new string[] { "ActionCode", "PatientCode", "FormCode", "AssociateTreatmentCode", "FollowupStatusCode", "DestinationKey", "FollowupLabel" };
            @__ctrl.RowClickEvent = ((AnthemExtensions.RowClickEvent)(1));
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("1890px", System.Globalization.CultureInfo.InvariantCulture);
            // Row binding, selection and sorting each go to a separate handler in the base class.
            @__ctrl.RowDataBound += this.GVFollowUpsManagment_RowDataBound;
            @__ctrl.SelectedIndexChanging += this.GVFollowUpsManagment_SelectedIndexChanging;
            @__ctrl.Sorting += this.GVFollowUpsManagment_Sorting;
            // AutoGenerateColumns is off, so only these thirteen columns show, in this order:
            // three 20px button columns, six bound fields, the modified-date template, and three
            // more bound fields. This order must stay in step with the filter strip's cells.
            @__ctrl.Columns.Add(this.__BuildControl__control39());
            @__ctrl.Columns.Add(this.__BuildControl__control42());
            @__ctrl.Columns.Add(this.__BuildControl__control45());
            @__ctrl.Columns.Add(this.__BuildControl__control48());
            @__ctrl.Columns.Add(this.__BuildControl__control49());
            @__ctrl.Columns.Add(this.__BuildControl__control50());
            @__ctrl.Columns.Add(this.__BuildControl__control51());
            @__ctrl.Columns.Add(this.__BuildControl__control52());
            @__ctrl.Columns.Add(this.__BuildControl__control53());
            @__ctrl.Columns.Add(this.__BuildControl__control54());
            @__ctrl.Columns.Add(this.__BuildControl__control57());
            @__ctrl.Columns.Add(this.__BuildControl__control58());
            @__ctrl.Columns.Add(this.__BuildControl__control59());
            // Header text is left-aligned and uses the CSS classes ms-formlabel and FixedHeader.
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.HeaderStyle.CssClass = "ms-formlabel FixedHeader";
            return @__ctrl;
        }

        /// <summary>
        /// Adds the toolbar panel outside the div, then a div 974px wide and 147px high with
        /// overflow auto, holding the filter strip and the grid. Both of those are 1890px wide, so
        /// they scroll sideways together inside the 974px box. The onscroll attribute calls the
        /// client function setScrollPos1, which the page's script must define, or scrolling raises
        /// a script error.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_followupmanagment_ascx @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n\n\n\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlMenuFollowUpsManagment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 147px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnllFilter());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlGVFollowUpsManagment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n</div>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
        }

        /// <summary>
        /// The base setup runs first, then the tree is built. Because this happens before Init,
        /// every control exists when view state and posted values are applied, and its events can
        /// fire.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
