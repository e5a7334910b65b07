/*
 * Builds the control tree of a date-shifting form. An outer panel holds a button bar with save and
 * cancel image buttons, a fixed-size panel laid out as a three-row table (current date, new date
 * with a date picker, comment box with a checkbox), and a scrolling panel with a red message
 * label. FrameworkInitialize calls __BuildControlTree, which calls the PnlNewEvent builder, which
 * calls the three sub-panel builders in render order. Each builder stores its control in the
 * matching base-class field, so the code-behind can reach every named control, and both buttons'
 * Click events go to its handlers.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Control class for FollowUpShiftFromCallCenter.ascx, in the form of the other compiled
    /// controls: the compiled page FollowUpShiftFromCallCenter.aspx names this type. It builds the
    /// tree of the control's markup (Modules/Projects/Controls/FollowUpShiftFromCallCenter.ascx).
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_followupshiftfromcallcenter_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_FollowUpShiftFromCallCenter {

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_followupshiftfromcallcenter_ascx() {
            // Sets the app-relative path of the control's markup, from which
            // TemplateSourceDirectory, and so URL resolution for controls inside this one, is
            // derived.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/FollowUpShiftFromCallCenter.ascx";
        }

        /// <summary>
        /// Shared builder for the four caption and value labels in Pnl1: each gets the LblStandard
        /// skin, then its ID, weight and text. SkinID is set before ApplyStyleSheetSkin so the
        /// named skin is the one applied, and the later assignments override whatever the skin
        /// sets. For example, ("LblActualDate", true, "Date") gives a bold caption, while
        /// ("LblActualDateData", false, "Date") gives a plain label that starts with the same text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label @__BuildLabel(string id, bool bold, string text) {
            Label @__ctrl = new Label();
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Font.Bold = bold;
            @__ctrl.Text = text;
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel @__BuildControlPanelEditMenu() {
            Panel @__ctrl = new Panel();
            // The field is assigned before the panel is configured, so the code-behind sees this
            // same instance; the other builders follow the same pattern.
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            @__ctrl.Height = new Unit(20D, UnitType.Pixel);
            @__ctrl.HorizontalAlign = HorizontalAlign.Left;
            @__ctrl.Width = new Unit(320D, UnitType.Pixel);
            this.ImgBtnSave = new ImageButton();
            this.ImgBtnSave.SkinID = "ImgBtn_mn_save";
            this.ImgBtnSave.ApplyStyleSheetSkin(this.Page);
            this.ImgBtnSave.ID = "ImgBtnSave";
            // Binding Click while the tree is built attaches the handler before postback events
            // are raised, so a click on the save image reaches ImgBtnSave_Click, and likewise for
            // cancel below.
            this.ImgBtnSave.Click += new ImageClickEventHandler(this.ImgBtnSave_Click);
            this.ImgBtnCancel = new ImageButton();
            this.ImgBtnCancel.SkinID = "ImgBtn_mn_cancel";
            this.ImgBtnCancel.ApplyStyleSheetSkin(this.Page);
            this.ImgBtnCancel.ID = "ImgBtnCancel";
            this.ImgBtnCancel.Click += new ImageClickEventHandler(this.ImgBtnCancel_Click);
            // Children are added in markup order through IParserAccessor, so they render as
            // whitespace, save button, whitespace, cancel button; the literal strings only
            // reproduce the markup's line breaks and indentation.
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.ImgBtnSave);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.ImgBtnCancel);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    "));
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel @__BuildControlPnl1() {
            Panel @__ctrl = new Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new Unit(400D, UnitType.Pixel);
            @__ctrl.Width = new Unit(300D, UnitType.Pixel);
            // The captions are bold and the data label is not; all four texts are only initial
            // values.
            this.LblActualDate = this.@__BuildLabel("LblActualDate", true, "Date");
            this.LblActualDateData = this.@__BuildLabel("LblActualDateData", false, "Date");
            this.LblShiftingDate = this.@__BuildLabel("LblShiftingDate", true, "Date");
            this.LblComment = this.@__BuildLabel("LblComment", true, "Commentaire");
            // The arrow images use "../" paths and the toggle buttons use "~/" app-root paths;
            // CalendarPosition shows the calendar below the input.
            this.DTPShiftingDate = new Privetec.Web.Controls.DatePicker();
            this.DTPShiftingDate.ApplyStyleSheetSkin(this.Page);
            this.DTPShiftingDate.ID = "DTPShiftingDate";
            this.DTPShiftingDate.CalendarImgNextURL = "../../../Images/succ.gif";
            this.DTPShiftingDate.CalendarImgPrevURL = "../../../Images/prec.gif";
            this.DTPShiftingDate.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayBelow;
            this.DTPShiftingDate.CollapseButtonURL = "~/Images/close.gif";
            this.DTPShiftingDate.ExpandButtonURL = "~/Images/select.gif";
            // The comment box reuses the label skin LblStandard and is a 250 by 40 pixel
            // multi-line field with MaxLength set to 250.
            this.TxtComment = new TextBox();
            this.TxtComment.SkinID = "LblStandard";
            this.TxtComment.ApplyStyleSheetSkin(this.Page);
            this.TxtComment.ID = "TxtComment";
            this.TxtComment.MaxLength = 250;
            this.TxtComment.Height = new Unit(40D, UnitType.Pixel);
            this.TxtComment.Width = new Unit(250D, UnitType.Pixel);
            this.TxtComment.TextMode = TextBoxMode.MultiLine;
            // The checkbox gets no Text here, only a 10-pixel Verdana font, which applies to any
            // text it is given later.
            this.ChkChiftAll = new CheckBox();
            this.ChkChiftAll.ApplyStyleSheetSkin(this.Page);
            this.ChkChiftAll.ID = "ChkChiftAll";
            this.ChkChiftAll.Font.Size = new FontUnit(new Unit(10D, UnitType.Pixel));
            this.ChkChiftAll.Font.Names = new string[] { "Verdana" };
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            // The literals open a borderless 300-pixel table. Its rows hold, in order, the
            // current-date caption and value on one line, the new-date caption above the date
            // picker, and the comment caption above the text box with the checkbox beneath. Each
            // literal closes the previous cell or row and opens the next, so a child added out of
            // this order would land in the wrong cell.
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px; height: 40px\">\r\n             <tr>\r\n                <td style=\"width: 300px; height: 38px;\">\r\n                    "));
            @__parser.AddParsedSubObject(this.LblActualDate);
            @__parser.AddParsedSubObject(this.LblActualDateData);
            @__parser.AddParsedSubObject(new LiteralControl("<br />\r\n                </td>\r\n            </tr>\r\n             <tr>\r\n            <td style=\"width: 300px; height: 42px;\">\r\n              "));
            @__parser.AddParsedSubObject(this.LblShiftingDate);
            @__parser.AddParsedSubObject(new LiteralControl("<br />\r\n              "));
            @__parser.AddParsedSubObject(this.DTPShiftingDate);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n           </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">\r\n                    "));
            @__parser.AddParsedSubObject(this.LblComment);
            @__parser.AddParsedSubObject(new LiteralControl("<br />\r\n                    "));
            @__parser.AddParsedSubObject(this.TxtComment);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n                    <br />\r\n                    "));
            @__parser.AddParsedSubObject(this.ChkChiftAll);
            @__parser.AddParsedSubObject(new LiteralControl("</td>\r\n            </tr>\r\n           </table>\r\n    "));
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel @__BuildControlPnlDetail() {
            Panel @__ctrl = new Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // The panel has a width but no height, and ScrollBars.Auto shows scrollbars only when
            // the red LblDetail text overflows it.
            @__ctrl.ScrollBars = ScrollBars.Auto;
            @__ctrl.Width = new Unit(320D, UnitType.Pixel);
            this.LblDetail = new Label();
            this.LblDetail.ApplyStyleSheetSkin(this.Page);
            this.LblDetail.ID = "LblDetail";
            this.LblDetail.Font.Names = new string[] { "verdana" };
            this.LblDetail.Font.Size = new FontUnit(new Unit(11D, UnitType.Pixel));
            this.LblDetail.ForeColor = System.Drawing.Color.Red;
            this.LblDetail.Visible = true;
            this.LblDetail.Width = new Unit(270D, UnitType.Pixel);
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.LblDetail);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel @__BuildControlPnlNewEvent() {
            Panel @__ctrl = new Panel();
            this.PnlNewEvent = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewEvent";
            @__ctrl.Height = new Unit(400D, UnitType.Pixel);
            @__ctrl.Width = new Unit(320D, UnitType.Pixel);
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    "));
            // Each sub-panel builder runs as its result is added, so the menu, form and message
            // panels are created and attached in this order, which is also their render order.
            @__parser.AddParsedSubObject(this.@__BuildControlPanelEditMenu());
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnl1());
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlDetail());
            @__parser.AddParsedSubObject(new LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// The control itself receives a single child, PnlNewEvent, so all content sits inside that
        /// one panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_followupshiftfromcallcenter_ascx @__ctrl) {
            ((IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlNewEvent());
        }

        /// <summary>
        /// base.FrameworkInitialize runs first and the tree is built right after, so every named
        /// field is set before Init and later events, and the code-behind can rely on them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
