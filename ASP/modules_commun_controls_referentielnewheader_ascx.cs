/*
 * Builds the control tree for the user control whose markup path is set in the constructor. The
 * tree has one absolutely positioned outer panel holding three parts: a menu strip with save and
 * cancel image buttons, a table with a title label and two required text inputs with their labels
 * and validators, and a detail panel with a red message label. FrameworkInitialize starts the
 * build through __BuildControlTree, and each panel builder calls the builders of its children in
 * markup order. Every builder creates one control, stores it in the inherited field of the same
 * name, applies the page theme's skin, sets its properties and returns it to its parent.
 */
namespace ASP
{

    [System.Runtime.CompilerServices.CompilerGlobalScope()]
    public class modules_commun_controls_referentielnewheader_ascx : Modules.Commun.Controls.Modules_Commun_Controls_ReferentielNewHeader
    {

        /// <summary>
        /// Static, so it is shared by every instance in the application domain. The first
        /// constructed instance sets it to true and it stays true; the constructor is the only code
        /// shown that reads or writes it.
        /// </summary>
        private static bool _initialized;

        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_commun_controls_referentielnewheader_ascx()
        {
            // Records the application-relative path of the markup this control comes from, so
            // ASP.NET can resolve relative URLs inside the control against that folder.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/ReferentielNewHeader.ascx";
            if ((_initialized == false))
            {
                _initialized = true;
            }
        }

        /// <summary>
        /// Builds the save button and assigns it to the inherited ImgBtnSave field before returning
        /// it, so base-class code can reach the button through that field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSave()
        {
            System.Web.UI.WebControls.ImageButton __ctrl;
            __ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = __ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because the skin is looked up by this
            // ID in the page's style sheet theme; the same order holds in every builder here.
            __ctrl.SkinID = "ImgBtn_mn_save";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // Properties set after the skin is applied override the skin's values, so the ID and
            // the event wiring below always take effect.
            __ctrl.ID = "ImgBtnSave";
            // A click posts back and runs ImgBtnSave_Click on the base class; the cancel button is
            // wired the same way to ImgBtnCancel_Click.
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return __ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnCancel()
        {
            System.Web.UI.WebControls.ImageButton __ctrl;
            __ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = __ctrl;
            __ctrl.SkinID = "ImgBtn_mn_cancel";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnCancel";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return __ctrl;
        }

        /// <summary>
        /// Builds the 20 by 320 pixel menu strip. Its children are whitespace, the save button,
        /// whitespace, the cancel button and whitespace, and they render in the order they are
        /// added.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPanelEditMenu()
        {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = __ctrl;
            __ctrl.SkinID = "PnlMenu";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PanelEditMenu";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(20d, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(320d, System.Web.UI.WebControls.UnitType.Pixel);
            // Adding children through IParserAccessor puts them in the panel's Controls collection
            // in call order, just as if they had been parsed from markup.
            System.Web.UI.IParserAccessor __parser = __ctrl;
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl1 = this.__BuildControlImgBtnSave();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl2 = this.__BuildControlImgBtnCancel();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return __ctrl;
        }

        /// <summary>
        /// Placeholder text "Title" is shown unless other code replaces it. Setting Bold to false
        /// after the skin is applied overrides any bold setting from the LblStandard skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblTitle()
        {
            System.Web.UI.WebControls.Label __ctrl;
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblTitle = __ctrl;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblTitle";
            __ctrl.Font.Bold = false;
            __ctrl.Text = "Title";
            return __ctrl;
        }

        /// <summary>
        /// Same setup as LblLabel: standard skin, bold, placeholder text "Label". It captions the
        /// code text box in the table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblCode()
        {
            System.Web.UI.WebControls.Label __ctrl;
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblCode = __ctrl;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCode";
            __ctrl.Font.Bold = true;
            __ctrl.Text = "Label";
            return __ctrl;
        }

        /// <summary>
        /// Limits the code input to 250 characters through the rendered maxlength attribute, which
        /// only the browser enforces. The width of 260 pixels fits within the 297 pixel table cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtCode()
        {
            System.Web.UI.WebControls.TextBox __ctrl;
            __ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtCode = __ctrl;
            __ctrl.SkinID = "TxtStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtCode";
            __ctrl.MaxLength = 250;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(260d, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }

        /// <summary>
        /// The validator has no SkinID, so ApplyStyleSheetSkin can only apply a default skin for
        /// the validator type. ControlToValidate is resolved by ID within the same naming
        /// container, so it must match the ID set for TxtCode; renaming either one breaks the
        /// check.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRqfTxtCode()
        {
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl;
            __ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RqfTxtCode = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RqfTxtCode";
            __ctrl.ControlToValidate = "TxtCode";
            // Client script is off, so an empty field is detected only on the server, when page
            // validation runs after a postback.
            __ctrl.EnableClientScript = false;
            __ctrl.ErrorMessage = "";
            return __ctrl;
        }

        /// <summary>
        /// Captions the second text box, with the same standard skin, bold font and placeholder
        /// text as LblCode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblLabel()
        {
            System.Web.UI.WebControls.Label __ctrl;
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblLabel = __ctrl;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblLabel";
            __ctrl.Font.Bold = true;
            __ctrl.Text = "Label";
            return __ctrl;
        }

        /// <summary>
        /// Same limits as TxtCode: at most 250 characters in the browser and 260 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtLabel()
        {
            System.Web.UI.WebControls.TextBox __ctrl;
            __ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtLabel = __ctrl;
            __ctrl.SkinID = "TxtStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtLabel";
            __ctrl.MaxLength = 250;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(260d, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }

        /// <summary>
        /// Requires TxtLabel on the server only, matched through the ID "TxtLabel" exactly as
        /// RqfTxtCode is matched to TxtCode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRqfTxtLabel()
        {
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl;
            __ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RqfTxtLabel = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RqfTxtLabel";
            __ctrl.ControlToValidate = "TxtLabel";
            __ctrl.EnableClientScript = false;
            __ctrl.ErrorMessage = "";
            return __ctrl;
        }

        /// <summary>
        /// Builds the 350 by 320 pixel form panel. Literal HTML is split around each control so
        /// that literal, control, literal reproduces a three-row table. The first row holds the
        /// title; the second and third each hold a caption, a line break, a text box, a red
        /// asterisk marking the field as required, and its validator.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlTable()
        {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlTable = __ctrl;
            __ctrl.SkinID = "PnlWebPartDetail";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlTable";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(350d, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(320d, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = __ctrl;
            // Each row uses one 297 pixel cell aligned to the top, so the 260 pixel text boxes and
            // the asterisk share one line.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: static; height: 102px\">\r\n            \r\n             <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblTitle();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl2 = this.__BuildControlLblCode();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl3 = this.__BuildControlTxtCode();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl4 = this.__BuildControlRqfTxtCode();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl5 = this.__BuildControlLblLabel();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl6 = this.__BuildControlTxtLabel();
            __parser.AddParsedSubObject(__ctrl6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl7 = this.__BuildControlRqfTxtLabel();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n        </table>\r\n    "));
            return __ctrl;
        }

        /// <summary>
        /// The detail label has no SkinID, so its look comes from the explicit settings below: 11
        /// pixel Verdana, red text, 270 pixels wide and visible from the start.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblDetail()
        {
            System.Web.UI.WebControls.Label __ctrl;
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDetail";
            // Font names are assigned as a one-element array; FontInfo.Names accepts a list of
            // fallbacks, and only Verdana is given here.
            System.Web.UI.WebControls.FontInfo __fontInfo = __ctrl.Font;
            string[] __fontInfoName = new string[1];
            __fontInfoName[0] = "verdana";
            __fontInfo.Names = __fontInfoName;
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(System.Web.UI.WebControls.Unit.Pixel(11));
            __ctrl.ForeColor = System.Drawing.Color.Red;
            __ctrl.Visible = true;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(270d, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }

        /// <summary>
        /// Wraps the detail label in a 320 pixel panel. ScrollBars.Auto adds scroll bars only when
        /// content overflows a size limit; no height is set here, so any such limit would come from
        /// the PnlDetail skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetail()
        {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = __ctrl;
            __ctrl.SkinID = "PnlDetail";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlDetail";
            __ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(320d, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = __ctrl;
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblDetail();
            __parser.AddParsedSubObject(__ctrl1);
            return __ctrl;
        }

        /// <summary>
        /// Builds the root panel, 450 by 316 pixels. No SkinID is set, so only a default panel skin
        /// could apply. After the width, an inline style attribute is written that places the panel
        /// absolutely at 3 pixels from the left and 2 from the top with a z-index of 100. The menu,
        /// table and detail panels are added in that order, which is also their top-to-bottom
        /// render order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlNew()
        {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNew = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlNew";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(450d, System.Web.UI.WebControls.UnitType.Pixel);
            // Visible starts true. Hiding this panel from other code hides the whole form, since
            // every other control is nested inside it.
            __ctrl.Visible = true;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(316d, System.Web.UI.WebControls.UnitType.Pixel);
            ((System.Web.UI.IAttributeAccessor)(__ctrl)).SetAttribute("style", "z-index: 100; left: 3px; position: absolute; top: 2px");
            // The root's three children are built only here, so each child builder runs once per
            // control instance and fills its field once.
            System.Web.UI.IParserAccessor __parser = __ctrl;
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPanelEditMenu();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnlTable();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetail();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return __ctrl;
        }

        /// <summary>
        /// Receives the control itself and adds the single root panel as its only child, beneath
        /// which every other control in this class is nested.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(modules_commun_controls_referentielnewheader_ascx __ctrl)
        {
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPnlNew();
            System.Web.UI.IParserAccessor __parser = __ctrl;
            __parser.AddParsedSubObject(__ctrl1);
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize()
        {
            // The base setup runs first, and the tree is built afterwards on top of it.
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
