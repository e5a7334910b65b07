/*
 * Builds the fixed layout of the GeographicalSectorEdit user control and attaches it to each
 * instance, on top of the Modules_Projects_Controls_GeographicalSectorEdit base class, which holds
 * the control fields and Click handlers used here. FrameworkInitialize first runs the base setup,
 * then sets the string resource that all instances share, then calls __BuildControlTree. That call
 * reaches PnlEdit, which holds three children: a button menu, a four-row form panel and a detail
 * panel. Each private builder creates one control, stores it in the matching inherited field,
 * skins it and returns it to its parent. The literal strings between children supply the markup
 * and whitespace, so the order of the calls fixes the order in which the controls render.
 */
namespace ASP {
    
    /// <summary>
    /// modules_projects_controls_geographicalsectoredit_ascx class.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_geographicalsectoredit_ascx : Modules.Projects.Controls.Modules_Projects_Controls_GeographicalSectorEdit {
        
        /// <summary>
        /// Static, so one flag serves every instance in the application domain. It becomes true
        /// once the first constructor has loaded __stringResource, and later instances then skip
        /// ReadStringResource.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds whatever ReadStringResource returned. It is read once and passed to
        /// SetStringResourcePointer in FrameworkInitialize for every instance, and it stays null
        /// until the first constructor reaches the read.
        /// </summary>
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_geographicalsectoredit_ascx() {
            // The path is set on every instance because it is a per-object property. Only the
            // resource below is shared between instances.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/GeographicalSectorEdit.ascx";
            // The flag is raised only after the read succeeds. If ReadStringResource throws, the
            // flag stays false, and the next constructor runs the read again.
            if ((ASP.modules_projects_controls_geographicalsectoredit_ascx.@__initialized == false)) {
                ASP.modules_projects_controls_geographicalsectoredit_ascx.@__stringResource = this.ReadStringResource();
                ASP.modules_projects_controls_geographicalsectoredit_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the ImgBtnDebut button and stores it in the inherited field before anything
        /// else, so the field refers to the control while it is still being configured. It then
        /// wires Click to ImgBtnDebut_Click. PanelEditMenu is the only caller.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnDebut() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            // SkinID is assigned before ApplyStyleSheetSkin because that call looks up the theme
            // skin by this string. ID and the Click handler are set afterward and are not part of
            // the skin.
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            // The handler is attached while the tree is built, so it is in place when a later
            // postback from this button is processed. CausesValidation is never set on any of the
            // nine buttons, so each one keeps its default of true and runs RfvCode and RfvLabel on
            // click, Cancel included.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Follows the same pattern as ImgBtnDebut, but the SkinID "ImgBtnPagePrés" differs from
        /// the ID "ImgBtnPrevPage". Styling follows the SkinID string and not the ID, so renaming
        /// the ID leaves the look unchanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnPrevPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnPrés and wires it to ImgBtnPrés_Click. Here the SkinID and the ID are the
        /// same string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnPrés() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnSuiv and wires it to ImgBtnSuiv_Click. It is the fourth of the six
        /// navigation buttons in PanelEditMenu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSuiv() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnNextPage. Its SkinID is "ImgBtnPAgeSuiv" with a capital A, and the skin is
        /// looked up by that exact string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnNextPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnFin, the last of the six navigation buttons, and wires it to
        /// ImgBtnFin_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnFin() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnNew. It, ImgBtnSave and ImgBtnCancel share the ImgBtn_mn_ skin names, which
        /// sets these three apart from the navigation buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnNew() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNew = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_new";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNew";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNew_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnSave. Since CausesValidation is left at its default, a click runs both
        /// required-field validators before ImgBtnSave_Click receives the event.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds ImgBtnCancel. Like the other buttons, it still triggers validation, so an empty
        /// TxtLabel leaves the validators invalid even on cancel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 320 by 20 pixel menu strip. Its children come in this order: the six
        /// navigation buttons, a spacer literal, then New, Save and Cancel. It is the first child
        /// of PnlEdit.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // Height, alignment and Width are assigned after ApplyStyleSheetSkin, so these values
            // replace any size or alignment the PnlMenu skin sets.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject on a Panel adds each object to its child controls in call order.
            // The LiteralControl strings are emitted as they stand in the HTML, so the newlines
            // and indentation appear in the output.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
            System.Web.UI.WebControls.ImageButton __ctrl1 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton __ctrl2 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton __ctrl3 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton __ctrl4 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton __ctrl5 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton __ctrl6 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(__ctrl6);
            // This literal holds three non-breaking spaces. They are the only visible gap between
            // the navigation buttons and the New, Save and Cancel group.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n\r\n  &nbsp; &nbsp; &nbsp;\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl7 = this.__BuildControlImgBtnNew();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl8 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl9 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// LblCode starts with empty text, so its caption must be assigned elsewhere before render.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblCode() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCode = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCode";
            // Only LblCode and LblLabel are bold. These are exactly the captions of the two fields
            // that carry a red asterisk and a RequiredFieldValidator. LblIMS and LblETMS stay
            // regular.
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtCode() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtCode = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCode";
            // The browser shows TxtCode but does not let the user edit it. RfvCode therefore
            // checks a value the user cannot type in, so the field passes only if it already holds
            // text.
            @__ctrl.ReadOnly = true;
            // MaxLength is written into the rendered input, so it limits typing in the browser.
            // Nothing on the server here enforces the 20-character limit.
            @__ctrl.MaxLength = 20;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// RfvCode has no SkinID, so ApplyStyleSheetSkin can apply only the theme's default
        /// validator skin. Neither ErrorMessage nor Text is set here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRfvCode() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RfvCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvCode";
            // ControlToValidate is resolved by ID inside this user control's naming container, and
            // the Panels around it do not add one. Renaming TxtCode's ID therefore means changing
            // this string too.
            @__ctrl.ControlToValidate = "TxtCode";
            // With client script off, the check runs only on the server, so a click with an empty
            // field still posts back. The outcome appears only through the validator's IsValid on
            // the server.
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// LblIMS is the caption of the second form row. It is not bold, and its text box has no
        /// validator.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblIMS() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblIMS = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIMS";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// TxtIMS can be edited and has no validator, so it may be submitted empty. The browser
        /// limits it to 20 characters.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtIMS() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtIMS = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtIMS";
            @__ctrl.MaxLength = 20;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// LblETMS is the caption of the third row and is styled like LblIMS.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblETMS() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblETMS = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblETMS";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// TxtETMS mirrors TxtIMS: it can be edited, is optional, and is limited in the browser to
        /// 20 characters at 150 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtETMS() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtETMS = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtETMS";
            @__ctrl.MaxLength = 20;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblLabel() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// TxtLabel is the only multi-line box, so it renders as a textarea. At 300 by 30 pixels it
        /// spans the full 300-pixel table cell, while the other boxes are 150 pixels wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtLabel() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.MaxLength = 100;
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(30, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// RfvLabel is built the same way as RfvCode but targets TxtLabel by ID. Its check is also
        /// server-side only.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRfvLabel() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RfvLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvLabel";
            @__ctrl.ControlToValidate = "TxtLabel";
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 320 by 350 pixel form panel. It holds a 300-pixel-wide table with four rows,
        /// Code, IMS, ETMS and Label, each with a caption, a line break and a text box. The Code
        /// and Label rows also get a red asterisk and a required validator.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnl1() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(350, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The concatenated pieces form one literal, and the breaks fall mid-word with no
            // meaning. This literal opens the table, the first row and its cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 30" +
                        "0px; height: 40px\">\r\n            <tr>\r\n                <td style=\"width: 30" +
                        "0px\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblCode();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl2 = this.__BuildControlTxtCode();
            @__parser.AddParsedSubObject(__ctrl2);
            // The red asterisk is static markup. It shows whether or not RfvCode fails.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl3 = this.__BuildControlRfvCode();
            @__parser.AddParsedSubObject(__ctrl3);
            // Closes the Code row and opens the IMS row. Moving a field to another row means
            // moving both its builder calls and the surrounding markup.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n                </td>\r\n            </tr>\r\n           <tr>\r\n    " +
                        "            <td style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl4 = this.__BuildControlLblIMS();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl5 = this.__BuildControlTxtIMS();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td" +
                        " style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl6 = this.__BuildControlLblETMS();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl7 = this.__BuildControlTxtETMS();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n             <tr" +
                        ">\r\n                <td style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl8 = this.__BuildControlLblLabel();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl9 = this.__BuildControlTxtLabel();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl10 = this.__BuildControlRfvLabel();
            @__parser.AddParsedSubObject(__ctrl10);
            // Closes the last row and the table, leaving Pnl1 with four rows.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n                </td>\r\n            </tr>\r\n \r\n        </table>\r\n " +
                        "   "));
            return @__ctrl;
        }
        
        /// <summary>
        /// LblDetail is red 11-pixel verdana, 270 pixels wide, which fits inside the 320-pixel
        /// PnlDetail. No text is set here, so it renders empty until some code assigns one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            System.Web.UI.WebControls.FontInfo @__ctrl1;
            @__ctrl1 = @__ctrl.Font;
            System.String[] @__ctrl2;
            @__ctrl2 = new System.String[1];
            @__ctrl2[0] = "verdana";
            // Font.Names receives a one-element array, which makes verdana the only font family in
            // the list.
            @__ctrl1.Names = @__ctrl2;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel that wraps LblDetail. ScrollBars.Auto lets the browser add
        /// scrollbars only when the label's content overflows the panel's box, and no height is set
        /// here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the outer 320 by 450 pixel container. It has no SkinID, so only a default Panel
        /// skin can apply. The menu takes 20 pixels and Pnl1 takes 350, which leaves 450 − 20 − 350
        /// = 80 pixels for PnlDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlEdit() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlEdit = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlEdit";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPanelEditMenu();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnl1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(modules_projects_controls_geographicalsectoredit_ascx @__ctrl) {
            // PnlEdit is built in full, with all its descendants and their fields assigned, before
            // it is added to this control.
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPnlEdit();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // PnlEdit is the control's only non-literal child, so every named control is reached
            // through it.
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // This runs after base.FrameworkInitialize and before the tree is built. It uses the
            // static resource loaded by the constructor, which has always finished before
            // FrameworkInitialize is called on this instance. The second argument is offset 0.
            this.SetStringResourcePointer(ASP.modules_projects_controls_geographicalsectoredit_ascx.@__stringResource, 0);
            // The tree is built last, so the fields for every button, label, box and panel are set
            // only once FrameworkInitialize returns.
            this.__BuildControlTree(this);
        }
    }
}
