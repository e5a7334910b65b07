/*
 * Builds the export-options form as a tree of server controls: a bold prompt label, a radio list
 * of export types, four option check boxes, and validate and cancel image buttons, laid out in a
 * four-row HTML table. FrameworkInitialize calls the tree builder. The builder first creates each
 * control and stores it in the matching field of the base class, then adds the controls and
 * literal HTML fragments to this control in render order. The two private helpers give all four
 * check boxes and both image buttons a shared setup, so a change in a helper affects every control
 * it builds. Events from the radio list and the two buttons go to handlers in the base class.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Control class for ExportEventSheetOption.ascx, in the form of the other compiled controls:
    /// the compiled page ExportEventSheetOption.aspx names this type. It builds the tree of the
    /// control's markup (Modules/Projects/Controls/ExportEventSheetOption.ascx).
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_exporteventsheetoption_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ExportEventSheetOption {

        /// <summary>
        /// Sets the app-relative path of the .ascx, so relative URLs inside this control resolve
        /// against Modules/Projects/Controls.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_exporteventsheetoption_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ExportEventSheetOption.ascx";
        }

        /// <summary>
        /// Makes one Verdana 11px check box, 22px high. ApplyStyleSheetSkin runs before the
        /// explicit values, so those values win over the theme's default check box skin. isChecked
        /// gives the starting state.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildCheckBox(string id, bool isChecked) {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Checked = isChecked;
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = new FontUnit(new Unit(11D, UnitType.Pixel));
            @__ctrl.Height = new Unit(22D, UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// SkinID is set before ApplyStyleSheetSkin because that call picks the named skin from the
        /// stylesheet theme. Set afterwards, it would leave the button with the default skin. The
        /// click delegate passed in is attached to this button only.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildImageButton(string id, string skinId, ImageClickEventHandler click) {
            global::Anthem.ImageButton @__ctrl = new global::Anthem.ImageButton();
            @__ctrl.SkinID = skinId;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Click += click;
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_exporteventsheetoption_ascx @__ctrl) {
            this.LblExportType = new global::Anthem.Label();
            this.LblExportType.SkinID = "LblStandard";
            this.LblExportType.ApplyStyleSheetSkin(this.Page);
            this.LblExportType.ID = "LblExportType";
            this.LblExportType.AutoUpdateAfterCallBack = true;
            this.LblExportType.Font.Bold = true;
            this.LblExportType.Text = "Séléctionner un type d'export";
            // The radio list gets no items in this tree, so it renders empty until items are added
            // to RbtExportType. With Flow layout and vertical direction the options render one per
            // line, without a wrapping table.
            this.RbtExportType = new global::Anthem.RadioButtonList();
            this.RbtExportType.ApplyStyleSheetSkin(this.Page);
            this.RbtExportType.ID = "RbtExportType";
            this.RbtExportType.AutoUpdateAfterCallBack = true;
            // With AutoCallBack on, a new selection raises RbtExportType_SelectedIndexChanged,
            // wired below, without a separate submit.
            this.RbtExportType.AutoCallBack = true;
            this.RbtExportType.Font.Names = new string[] { "Verdana" };
            this.RbtExportType.Font.Size = new FontUnit(new Unit(10D, UnitType.Pixel));
            this.RbtExportType.RepeatDirection = RepeatDirection.Vertical;
            this.RbtExportType.RepeatLayout = RepeatLayout.Flow;
            this.RbtExportType.SelectedIndexChanged += new System.EventHandler(this.RbtExportType_SelectedIndexChanged);
            // The second argument is the initial Checked state: ChkPrintColor starts checked,
            // while ChbJoin, ChkIsEmpty and ChkSaveCopy start unchecked.
            this.ChbJoin = this.@__BuildCheckBox("ChbJoin", false);
            this.ChkPrintColor = this.@__BuildCheckBox("ChkPrintColor", true);
            this.ChkIsEmpty = this.@__BuildCheckBox("ChkIsEmpty", false);
            this.ChkSaveCopy = this.@__BuildCheckBox("ChkSaveCopy", false);
            // Both buttons use white-variant skin IDs that differ from their control IDs.
            // Restyling them means editing the ImgBtnValidateWhite and ImgBtnCancelWhite skins.
            this.ImgBtnValidate = this.@__BuildImageButton("ImgBtnValidate", "ImgBtnValidateWhite", new ImageClickEventHandler(this.ImgBtnValidate_Click));
            this.ImgBtnCancel = this.@__BuildImageButton("ImgBtnCancel", "ImgBtnCancelWhite", new ImageClickEventHandler(this.ImgBtnCancel_Click));

            // Add order is render order, and the literals carry the table markup that places each
            // control in its cell. Row one holds the label and radio list, row two the three
            // option boxes, row three ChkSaveCopy, and row four the horizontal rule and the two
            // buttons. Moving a call moves the control in the table.
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 338px; height: 200px;\">\r\n    <tr>\r\n        <td colspan=\"3\"   style=\"height: 100px\">\r\n           "));
            @__parser.AddParsedSubObject(this.LblExportType);
            @__parser.AddParsedSubObject(new LiteralControl("<br />\r\n           "));
            @__parser.AddParsedSubObject(this.RbtExportType);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td  style=\"height: 30px\" valign=\"bottom\" align=\"right\">\r\n            "));
            @__parser.AddParsedSubObject(this.ChbJoin);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td  style=\"height: 30px;\" valign=\"bottom\" align=\"right\">\r\n            "));
            @__parser.AddParsedSubObject(this.ChkPrintColor);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td  style=\"height: 30px;\" valign=\"bottom\" align=\"right\">\r\n            "));
            @__parser.AddParsedSubObject(this.ChkIsEmpty);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"3\" style=\"height: 20px;\" valign=\"bottom\" align=\"right\">\r\n            "));
            @__parser.AddParsedSubObject(this.ChkSaveCopy);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"3\" align=\"center\" valign=\"middle\">\r\n            <hr style=\"height: 4px; background-color: black ;width:100%\"  />\r\n            "));
            @__parser.AddParsedSubObject(this.ImgBtnValidate);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; \r\n            "));
            @__parser.AddParsedSubObject(this.ImgBtnCancel);
            @__parser.AddParsedSubObject(new LiteralControl(" \r\n        </td>\r\n    </tr>\r\n</table>\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
