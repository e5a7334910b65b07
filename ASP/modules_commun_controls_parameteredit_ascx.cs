/*
 * Builds a parameter-editing user control's child tree in code and binds it to the fields and
 * click handlers of the base class Modules_Commun_Controls_ParameterEdit. The constructor sets the
 * control's virtual path. On the first instance only, it also reads a string resource into a
 * static field that later instances share. When the framework calls FrameworkInitialize, it
 * registers that resource and calls __BuildControlTree, which starts from __BuildControlPanel1.
 * Each panel builder calls its children's builders and adds them, mixed with literal markup, in
 * render order. Every builder stores its new control in the matching base-class field before
 * configuring it, so base-class code later works on those same instances.
 */
namespace ASP {
    
    
    /// <summary>
    /// modules_commun_controls_parameteredit_ascx
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_parameteredit_ascx : global::Modules.Commun.Controls.Modules_Commun_Controls_ParameterEdit {
        
        /// <summary>
        /// __initialized Field
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Holds the string resource read by the first instance constructed; being static, it is
        /// shared by every later instance and passed to SetStringResourcePointer in
        /// FrameworkInitialize.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// Initialize Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_parameteredit_ascx() {
            // The leading ~ makes the path relative to the application root; it is set on every
            // instance, unlike the resource read below.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/ParameterEdit.ascx";
            // Only the first instance finds the flag false and reads the resource; every later
            // instance skips the read and reuses the stored value.
            if ((global::ASP.modules_commun_controls_parameteredit_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_parameteredit_ascx.@__stringResource = this.ReadStringResource();
                // Raised only after the resource has been stored, so an instance that skips the
                // read finds __stringResource already assigned.
                global::ASP.modules_commun_controls_parameteredit_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// __BuildControlImgBtnDebut Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
            // Creates the ImgBtnDebut image button; the seven image-button builders after it take
            // the same steps and differ only in field, SkinID, ID and click handler.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl1;
            
            @__ctrl1 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 30 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            // Assigning the base-class field before any other step means ImgBtnDebut_Click and
            // other base-class code reach this very instance.
            this.ImgBtnDebut = @__ctrl1;
            
            #line default
            #line hidden
            // SkinID has to be set before ApplyStyleSheetSkin, which looks up the page's
            // style-sheet theme skin by this ID; properties set after the call override the skin's
            // values.
            @__ctrl1.SkinID = "ImgBtnDebut";
            @__ctrl1.ApplyStyleSheetSkin(this.Page);
            // The ID is scoped by this user control as naming container, and a posted-back click
            // is matched to the button through it, so renaming it changes the rendered client name
            // too.
            @__ctrl1.ID = "ImgBtnDebut";
            // The Click event is raised on postback only once the button sits in the control tree,
            // which happens when __BuildControlPanelEditMenu adds it.
            @__ctrl1.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            @__ctrl = @__ctrl1;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnPrevPage Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrevPage() {
            // Same steps as __BuildControlImgBtnDebut, for the ImgBtnPrevPage field and the
            // ImgBtnPrevPage_Click handler.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl2;
            
            @__ctrl2 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 35 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnPrevPage = @__ctrl2;
            
            #line default
            #line hidden
            // The SkinID here is not the same string as the ID; the skin lookup uses the SkinID
            // exactly as written.
            @__ctrl2.SkinID = "ImgBtnPagePrés";
            @__ctrl2.ApplyStyleSheetSkin(this.Page);
            @__ctrl2.ID = "ImgBtnPrevPage";
            @__ctrl2.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            @__ctrl = @__ctrl2;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnPrés Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
            // Same steps, for the ImgBtnPrés field and the ImgBtnPrés_Click handler.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl3;
            
            @__ctrl3 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 37 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnPrés = @__ctrl3;
            
            #line default
            #line hidden
            @__ctrl3.SkinID = "ImgBtnPrés";
            @__ctrl3.ApplyStyleSheetSkin(this.Page);
            @__ctrl3.ID = "ImgBtnPrés";
            @__ctrl3.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            @__ctrl = @__ctrl3;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnSuiv Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSuiv() {
            // Same steps, for the ImgBtnSuiv field and the ImgBtnSuiv_Click handler.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl4;
            
            @__ctrl4 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 39 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnSuiv = @__ctrl4;
            
            #line default
            #line hidden
            @__ctrl4.SkinID = "ImgBtnSuiv";
            @__ctrl4.ApplyStyleSheetSkin(this.Page);
            @__ctrl4.ID = "ImgBtnSuiv";
            @__ctrl4.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            @__ctrl = @__ctrl4;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnNextPage Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNextPage() {
            // Same steps, for the ImgBtnNextPage field; as with the PrevPage button, its SkinID
            // string differs from its ID.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl5;
            
            @__ctrl5 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 41 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnNextPage = @__ctrl5;
            
            #line default
            #line hidden
            @__ctrl5.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl5.ApplyStyleSheetSkin(this.Page);
            @__ctrl5.ID = "ImgBtnNextPage";
            @__ctrl5.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            @__ctrl = @__ctrl5;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnFin Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFin() {
            // Same steps, for the ImgBtnFin field, the last of the six buttons in the first group
            // of the menu bar.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl6;
            
            @__ctrl6 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 43 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnFin = @__ctrl6;
            
            #line default
            #line hidden
            @__ctrl6.SkinID = "ImgBtnFin";
            @__ctrl6.ApplyStyleSheetSkin(this.Page);
            @__ctrl6.ID = "ImgBtnFin";
            @__ctrl6.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            @__ctrl = @__ctrl6;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnSave Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
            // Same steps, for the ImgBtnSave field; it renders after the gap literal, in the
            // second group of the menu bar.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl7;
            
            @__ctrl7 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 46 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnSave = @__ctrl7;
            
            #line default
            #line hidden
            @__ctrl7.SkinID = "ImgBtn_mn_save";
            @__ctrl7.ApplyStyleSheetSkin(this.Page);
            @__ctrl7.ID = "ImgBtnSave";
            @__ctrl7.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            @__ctrl = @__ctrl7;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlImgBtnCancel Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
            // Same steps, for the ImgBtnCancel field, the last control added to the menu bar.
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            global::System.Web.UI.WebControls.ImageButton @__ctrl8;
            
            @__ctrl8 = new global::System.Web.UI.WebControls.ImageButton();
            
            #line 48 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.ImgBtnCancel = @__ctrl8;
            
            #line default
            #line hidden
            @__ctrl8.SkinID = "ImgBtn_mn_cancel";
            @__ctrl8.ApplyStyleSheetSkin(this.Page);
            @__ctrl8.ID = "ImgBtnCancel";
            @__ctrl8.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            @__ctrl = @__ctrl8;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlPanelEditMenu Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            // Builds the 20 by 320 pixel menu bar holding the eight image buttons in render order:
            // six navigation buttons, a gap literal, then Save and Cancel.
            global::System.Web.UI.WebControls.Panel @__ctrl;
            global::System.Web.UI.WebControls.Panel @__ctrl9;
            
            @__ctrl9 = new global::System.Web.UI.WebControls.Panel();
            
            #line 25 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.PanelEditMenu = @__ctrl9;
            
            #line default
            #line hidden
            @__ctrl9.SkinID = "PnlMenu";
            // The skin is applied before Height, HorizontalAlign and Width, so these explicit
            // values win over any set by the PnlMenu skin.
            @__ctrl9.ApplyStyleSheetSkin(this.Page);
            @__ctrl9.ID = "PanelEditMenu";
            @__ctrl9.Height = new global::System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl9.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl9.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject, reached through IParserAccessor, appends each child to the
            // panel's Controls collection, so the call order below is the order the buttons render
            // in.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl9));
            // The whitespace literals between buttons render as single spaces in HTML, leaving a
            // small gap between neighbouring buttons.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n         "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnDebut());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnPrevPage());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnPrés());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnSuiv());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnNextPage());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnFin());
            // The &nbsp; entities keep these spaces from collapsing, which sets a visible gap
            // between the navigation group and the Save and Cancel pair.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("    \r\n\r\n  &nbsp; &nbsp; &nbsp;\r\n\r\n        "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnSave());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnCancel());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            @__ctrl = @__ctrl9;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlLblCode Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblCode() {
            // Builds the bold Code caption; Font.Bold and Text are set after the skin, so they
            // override anything the LblStandard skin sets.
            global::System.Web.UI.WebControls.Label @__ctrl;
            global::System.Web.UI.WebControls.Label @__ctrl10;
            
            @__ctrl10 = new global::System.Web.UI.WebControls.Label();
            
            #line 54 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.LblCode = @__ctrl10;
            
            #line default
            #line hidden
            @__ctrl10.SkinID = "LblStandard";
            @__ctrl10.ApplyStyleSheetSkin(this.Page);
            @__ctrl10.ID = "LblCode";
            @__ctrl10.Font.Bold = true;
            @__ctrl10.Text = "Code";
            @__ctrl = @__ctrl10;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTxtCode Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtCode() {
            // Builds the 100-pixel code box, which renders disabled.
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            global::System.Web.UI.WebControls.TextBox @__ctrl11;
            
            @__ctrl11 = new global::System.Web.UI.WebControls.TextBox();
            
            #line 57 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.TxtCode = @__ctrl11;
            
            #line default
            #line hidden
            @__ctrl11.SkinID = "TxtStandard";
            @__ctrl11.ApplyStyleSheetSkin(this.Page);
            @__ctrl11.ID = "TxtCode";
            // A disabled input is not posted by browsers, so on postback this box's Text is
            // restored from view state, not typed by the user.
            @__ctrl11.Enabled = false;
            @__ctrl11.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl = @__ctrl11;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlLblValue Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblValue() {
            // Builds the bold Value caption the same way as the Code caption.
            global::System.Web.UI.WebControls.Label @__ctrl;
            global::System.Web.UI.WebControls.Label @__ctrl12;
            
            @__ctrl12 = new global::System.Web.UI.WebControls.Label();
            
            #line 64 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.LblValue = @__ctrl12;
            
            #line default
            #line hidden
            @__ctrl12.SkinID = "LblStandard";
            @__ctrl12.ApplyStyleSheetSkin(this.Page);
            @__ctrl12.ID = "LblValue";
            @__ctrl12.Font.Bold = true;
            @__ctrl12.Text = "Value";
            @__ctrl = @__ctrl12;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTxtValue Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtValue() {
            // Builds the 270-pixel value box.
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            global::System.Web.UI.WebControls.TextBox @__ctrl13;
            
            @__ctrl13 = new global::System.Web.UI.WebControls.TextBox();
            
            #line 67 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.TxtValue = @__ctrl13;
            
            #line default
            #line hidden
            @__ctrl13.SkinID = "TxtStandard";
            @__ctrl13.ApplyStyleSheetSkin(this.Page);
            @__ctrl13.ID = "TxtValue";
            // MaxLength renders as the input's maxlength attribute, so the 100-character limit is
            // applied in the browser while typing.
            @__ctrl13.MaxLength = 100;
            @__ctrl13.Width = new global::System.Web.UI.WebControls.Unit(270D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl = @__ctrl13;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlLblComment Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblComment() {
            // Builds the Comment caption; unlike the other two captions it does not set Font.Bold,
            // so its weight comes from the skin.
            global::System.Web.UI.WebControls.Label @__ctrl;
            global::System.Web.UI.WebControls.Label @__ctrl14;
            
            @__ctrl14 = new global::System.Web.UI.WebControls.Label();
            
            #line 74 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.LblComment = @__ctrl14;
            
            #line default
            #line hidden
            @__ctrl14.SkinID = "LblStandard";
            @__ctrl14.ApplyStyleSheetSkin(this.Page);
            @__ctrl14.ID = "LblComment";
            @__ctrl14.Text = "Comment";
            @__ctrl = @__ctrl14;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTxtComment Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
            // Builds the 270-pixel comment box, whose maxlength attribute caps typing at 250
            // characters.
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            global::System.Web.UI.WebControls.TextBox @__ctrl15;
            
            @__ctrl15 = new global::System.Web.UI.WebControls.TextBox();
            
            #line 77 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.TxtComment = @__ctrl15;
            
            #line default
            #line hidden
            @__ctrl15.SkinID = "TxtStandard";
            @__ctrl15.ApplyStyleSheetSkin(this.Page);
            @__ctrl15.ID = "TxtComment";
            @__ctrl15.MaxLength = 250;
            @__ctrl15.Width = new global::System.Web.UI.WebControls.Unit(270D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl = @__ctrl15;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlPanel2 Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanel2() {
            // Builds the 320 by 351 pixel form panel, a three-row table pairing each caption with
            // its input for Code, Value and Comment.
            global::System.Web.UI.WebControls.Panel @__ctrl;
            global::System.Web.UI.WebControls.Panel @__ctrl16;
            
            @__ctrl16 = new global::System.Web.UI.WebControls.Panel();
            
            #line 52 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.Panel2 = @__ctrl16;
            
            #line default
            #line hidden
            @__ctrl16.SkinID = "PnlWebPartDetail";
            @__ctrl16.ApplyStyleSheetSkin(this.Page);
            @__ctrl16.ID = "Panel2";
            @__ctrl16.Height = new global::System.Web.UI.WebControls.Unit(351D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl16.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            // ScrollBars.Auto renders as an auto overflow style, so content taller than 351 pixels
            // scrolls inside the panel.
            @__ctrl16.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl16.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl16));
            // The table opens in this literal and closes in the last one, with its rows split
            // across the literals in between; moving a builder call without its neighbouring
            // literals leaves unbalanced HTML.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: static; height: 102px\">\r\n            <tr>\r\n                <td style=\"width: 297px; height: 34px;\">\r\n                    "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblCode());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                    <br />\r\n                    "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtCode());
            // The red asterisks after the Code and Value boxes are plain markup and add no
            // validation of their own.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<span style=\"font-size: 11px; color: red\">*</span>\r\n                   </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px; height: 34px\">\r\n                    "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblValue());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                    "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtValue());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<span style=\"font-size: 11px; color: red\">*</span>\r\n                    </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px; height: 34px\">\r\n                    "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblComment());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                    "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtComment());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                    </td>\r\n            </tr>\r\n        </table>\r\n                "));
            @__ctrl = @__ctrl16;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlLblDetail Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            // Builds the red 11-pixel message label; no SkinID is set, so ApplyStyleSheetSkin uses
            // the theme's default Label skin if one exists, and the properties below override it.
            global::System.Web.UI.WebControls.Label @__ctrl;
            global::System.Web.UI.WebControls.Label @__ctrl17;
            
            @__ctrl17 = new global::System.Web.UI.WebControls.Label();
            
            #line 85 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.LblDetail = @__ctrl17;
            
            #line default
            #line hidden
            @__ctrl17.ApplyStyleSheetSkin(this.Page);
            @__ctrl17.ID = "LblDetail";
            // Font.Names takes an array; its single entry becomes the rendered font family.
            global::System.Web.UI.WebControls.FontInfo @__fontInfo = @__ctrl17.Font;
            string[] @__fontNamesArray = new string[1];
            @__fontNamesArray[0] = "verdana";
            @__fontInfo.Names = @__fontNamesArray;
            // A FontUnit built from a pixel Unit of 11 renders as a font size of 11px.
            @__ctrl17.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl17.ForeColor = global::System.Drawing.Color.Red;
            @__ctrl17.Visible = true;
            @__ctrl17.Width = new global::System.Web.UI.WebControls.Unit(270D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl = @__ctrl17;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlPnlDetail Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            // Builds the 320-pixel panel around LblDetail; no height is set, so the panel grows
            // with the label's text.
            global::System.Web.UI.WebControls.Panel @__ctrl;
            global::System.Web.UI.WebControls.Panel @__ctrl18;
            
            @__ctrl18 = new global::System.Web.UI.WebControls.Panel();
            
            #line 82 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.PnlDetail = @__ctrl18;
            
            #line default
            #line hidden
            @__ctrl18.SkinID = "PnlDetail";
            @__ctrl18.ApplyStyleSheetSkin(this.Page);
            @__ctrl18.ID = "PnlDetail";
            @__ctrl18.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl18.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl18.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl18));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblDetail());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            @__ctrl = @__ctrl18;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlPanel1 Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanel1() {
            // Builds the outer panel, whose children render in this order: the menu bar, the form
            // panel, then the detail panel.
            global::System.Web.UI.WebControls.Panel @__ctrl;
            global::System.Web.UI.WebControls.Panel @__ctrl19;
            
            @__ctrl19 = new global::System.Web.UI.WebControls.Panel();
            
            #line 19 "C:\inetpub\wwwroot\Modules\Commun\Controls\ParameterEdit.ascx"
            this.Panel1 = @__ctrl19;
            
            #line default
            #line hidden
            @__ctrl19.ApplyStyleSheetSkin(this.Page);
            @__ctrl19.ID = "Panel1";
            @__ctrl19.Visible = true;
            @__ctrl19.Width = new global::System.Web.UI.WebControls.Unit(316D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl19.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Center;
            // The raw style attribute positions the panel absolutely, 3 pixels from the left and 5
            // from the top of its nearest positioned ancestor, at z-index 100; it renders together
            // with the width and alignment set above.
            @__ctrl19.Attributes["style"] = "z-index: 100; left: 3px; position: absolute; top: 5px";
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl19));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            @__parser.AddParsedSubObject(this.@__BuildControlPanelEditMenu());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            @__parser.AddParsedSubObject(this.@__BuildControlPanel2());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlDetail());
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            @__ctrl = @__ctrl19;
            return @__ctrl;
        }
        
        /// <summary>
        /// __BuildControlTree Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_commun_controls_parameteredit_ascx @__ctrl) {
            // Root step: building Panel1 builds every other control through nested builder calls,
            // and Panel1 becomes the user control's only direct child.
            global::System.Web.UI.WebControls.Panel @__ctrl19;
            @__ctrl19 = this.@__BuildControlPanel1();
            // The parameter is this same instance, passed in by FrameworkInitialize, so the panel
            // lands in the control's own Controls collection.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl19);
        }
        
        #pragma warning disable 1998
        /// <summary>
        /// FrameworkInitialize Method
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first. The shared resource is registered next, and the tree
            // is built last, so all child controls exist once this method returns.
            base.FrameworkInitialize();
            // The static field is read here at offset 0; the constructor has already filled it,
            // because at least one instance's constructor runs before this method.
            this.SetStringResourcePointer(global::ASP.modules_commun_controls_parameteredit_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
        #pragma warning restore 1998
    }
}
