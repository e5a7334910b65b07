/*
 * Builds the quota-detail edit form when the control is initialized. It contains a menu panel with
 * save and cancel buttons, a two-column table of seven caption-and-field rows, and a detail label
 * after the table. Helpers create the captions, the 250 px drop-downs and text boxes, and the
 * image buttons, and __Row wraps one caption and one field in a table row. Each named control is
 * stored in its code-behind field as it is made.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Control class for QuotasDetailsEdit.ascx, in the form of the other compiled controls: the
    /// compiled QuotasDetailsEdit page names this type, and no markup for it was shipped. It builds
    /// the controls its code-behind uses: function, doctor, structure, delivery date, quantity,
    /// delivered by, delivered in, the required-field note and the save and cancel buttons.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_quotasdetailsedit_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_QuotasDetailsEdit {

        /// <summary>
        /// Relative URLs of this control resolve from ~/Modules/Projects/Controls/.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_quotasdetailsedit_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/QuotasDetailsEdit.ascx";
        }

        /// <summary>
        /// The caller picks the skin: table captions use LblDetailTitle, and the detail label uses
        /// LblStandard.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildLabel(string id, string skinId) {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            @__ctrl.SkinID = skinId;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            return @__ctrl;
        }

        /// <summary>
        /// Passing a handler turns on AutoCallBack, so changing the selection calls back to the
        /// server and raises that handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList @__BuildDrp(string id, System.EventHandler changed) {
            global::Anthem.DropDownList @__ctrl = new global::Anthem.DropDownList();
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Width = new Unit(250, UnitType.Pixel);
            // With null, as for DrpLivredBy, the list raises nothing itself, and its selection
            // reaches the server only with the next request.
            if (changed != null) {
                @__ctrl.AutoCallBack = true;
                @__ctrl.SelectedIndexChanged += changed;
            }
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox @__BuildTxt(string id) {
            global::Anthem.TextBox @__ctrl = new global::Anthem.TextBox();
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Width = new Unit(250, UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// The skin ID equals the control ID for both menu buttons.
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

        /// <summary>
        /// Adds one table row with a 130 × 22 px caption cell and a field cell. It adds rows only,
        /// so it must be called between the literals that open and close the table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__Row(IParserAccessor @__parser, Control label, Control field) {
            @__parser.AddParsedSubObject(new LiteralControl("\r\n    <tr>\r\n        <td style=\"width: 130px; height: 22px\" align=\"left\">"));
            @__parser.AddParsedSubObject(label);
            @__parser.AddParsedSubObject(new LiteralControl("</td>\r\n        <td align=\"left\">"));
            @__parser.AddParsedSubObject(field);
            @__parser.AddParsedSubObject(new LiteralControl("</td>\r\n    </tr>"));
        }

        /// <summary>
        /// Render order is: menu panel, table open, seven rows, table close, detail label.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_quotasdetailsedit_ascx @__ctrl) {
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            // The menu panel is kept in no field; only the two buttons inside it are.
            global::Anthem.Panel @__menu = new global::Anthem.Panel();
            @__menu.SkinID = "PnlMenu";
            @__menu.ApplyStyleSheetSkin(this.Page);
            @__menu.ID = "PnlMenu";
            @__menu.HorizontalAlign = HorizontalAlign.Left;
            ((IParserAccessor)(@__menu)).AddParsedSubObject(this.ImgBtnSave = this.@__BuildImageButton("ImgBtnSave", "ImgBtnSave", new ImageClickEventHandler(this.ImgBtnSave_Click)));
            ((IParserAccessor)(@__menu)).AddParsedSubObject(this.ImgBtnCancel = this.@__BuildImageButton("ImgBtnCancel", "ImgBtnCancel", new ImageClickEventHandler(this.ImgBtnCancel_Click)));
            @__parser.AddParsedSubObject(@__menu);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">"));
            // Function, doctor and structure lists each get a callback handler, so changing any of
            // them raises its handler at once.
            this.@__Row(@__parser, this.LblFunction = this.@__BuildLabel("LblFunction", "LblDetailTitle"), this.DrpFunction = this.@__BuildDrp("DrpFunction", new System.EventHandler(this.DrpFunction_SelectedIndexChanged)));
            this.@__Row(@__parser, this.LblDoctor = this.@__BuildLabel("LblDoctor", "LblDetailTitle"), this.DrpDoctor = this.@__BuildDrp("DrpDoctor", new System.EventHandler(this.DrpDoctor_SelectedIndexChanged)));
            this.@__Row(@__parser, this.LblStruct = this.@__BuildLabel("LblStruct", "LblDetailTitle"), this.DrpStruct = this.@__BuildDrp("DrpStruct", new System.EventHandler(this.DrpStruct_SelectedIndexChanged)));
            // The date picker is built inline with no skin; only its ID is set.
            global::Privetec.Web.Controls.DatePicker @__date = new global::Privetec.Web.Controls.DatePicker();
            this.DTPDate = @__date;
            @__date.ID = "DTPDate";
            this.@__Row(@__parser, this.LblDate = this.@__BuildLabel("LblDate", "LblDetailTitle"), @__date);
            this.@__Row(@__parser, this.LblQte = this.@__BuildLabel("LblQte", "LblDetailTitle"), this.TxtQte = this.@__BuildTxt("TxtQte"));
            this.@__Row(@__parser, this.LblLivredBy = this.@__BuildLabel("LblLivredBy", "LblDetailTitle"), this.DrpLivredBy = this.@__BuildDrp("DrpLivredBy", null));
            // The field is assigned first, so the TextMode change below applies to the same box
            // that the next row adds.
            this.TxtLivredIn = this.@__BuildTxt("TxtLivredIn");
            this.TxtLivredIn.TextMode = TextBoxMode.MultiLine;
            this.@__Row(@__parser, this.LblLivredIn = this.@__BuildLabel("LblLivredIn", "LblDetailTitle"), this.TxtLivredIn);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n</table>\r\n"));
            // The detail label comes after the table, outside it, with the LblStandard skin.
            @__parser.AddParsedSubObject(this.LblDetail = this.@__BuildLabel("LblDetail", "LblStandard"));
        }

        /// <summary>
        /// Base setup runs first, then the tree is built; every field above is null until this has
        /// run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
