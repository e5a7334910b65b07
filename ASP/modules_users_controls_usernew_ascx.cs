/*
 * Builds the whole control tree of the UserNew user control in code rather than from markup at run
 * time. FrameworkInitialize calls __BuildControlTree, which adds two top-level panels, PnlNewUser
 * and PnlNewProfile; each panel's builder calls one builder per child control and places
 * LiteralControl chunks holding the static table markup between them. Every builder creates one
 * control, stores it in the matching field of the base class Modules_Users_Controls_UserNew,
 * applies the page's stylesheet-theme skin, then sets its own properties and wires events to
 * handlers on that base class. Because the fields are filled only while the tree is built, the
 * base class can rely on them only after FrameworkInitialize has run. Validators find their inputs
 * by ID strings, and four of the six validators share the Save validation group with ImgBtnSave.
 */
namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for UserNew.ascx, in the form of the other compiled controls: the compiled
    /// UserNew page names this type, which was not shipped. It builds the tree of UserNew.ascx,
    /// whose markup stays in its part.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_usernew_ascx : global::Modules.Users.Controls.Modules_Users_Controls_UserNew {

        /// <summary>
        /// The constructor only records the control's own app-relative path; nothing is built here,
        /// and the tree is created later in FrameworkInitialize.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_usernew_ascx() {
            // The framework resolves relative URLs and paths used by this control against this
            // location, so it has to name the folder and file where UserNew.ascx sits or those
            // lookups point elsewhere.
            this.AppRelativeVirtualPath = "~/Modules/Users/Controls/UserNew.ascx";
        }

        /// <summary>
        /// Builds ImgBtnDebut. Like every builder below, it assigns the base-class field before
        /// touching any property and returns the control for its parent to add; DebuggerNonUserCode
        /// lets the debugger step over these builders under Just My Code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            // The field is declared on Modules_Users_Controls_UserNew, so it must stay accessible
            // from this derived class; renaming or hiding it there breaks this assignment.
            this.ImgBtnDebut = @__ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, because that call looks up the skin
            // by this ID in the page's stylesheet theme; setting it afterwards would leave the
            // type's default skin applied instead.
            @__ctrl.SkinID = "ImgBtnBegin";
            // Skin values are applied first so that every property assigned after this call
            // overrides what the skin set; moving this call below the assignments would let the
            // skin win.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            // ImageUrl is assigned after the skin, so it replaces any image the ImgBtnBegin skin
            // supplies.
            @__ctrl.ImageUrl = "~/images/img_deb2.gif";
            // CommandName travels in the Command event's arguments; this builder wires Click, not
            // Command, so the name matters only to code that reads it from the button or handles
            // Command.
            @__ctrl.CommandName = "debut";
            // Click is routed to ImgBtnDebut_Click on the base class, which must be protected or
            // public there for this derived class to reference it.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnPrés with its own skin, image, command name and Click handler, following
        /// the same order as ImgBtnDebut.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnBack";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.ImageUrl = "~/images/img_prec2.gif";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            // Setting CommandName after wiring Click makes no difference, since both only take
            // effect when the posted click is processed later in the page cycle.
            @__ctrl.CommandName = "prec";
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSuiv with the ImgBtnNext skin, command name suivT and its own Click
        /// handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSuiv() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnNext";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.ImageUrl = "~/images/img_suiv1.gif";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            @__ctrl.CommandName = "suivT";
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFin; the four image buttons from ImgBtnDebut to here sit side by side in
        /// the first row of PnlNewUser, each in a 10px cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFin() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnEnd";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.ImageUrl = "~/images/img_fin2.gif";
            @__ctrl.CommandName = "fin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblInterveningKey; unlike most labels here it gets no Text, so it renders empty
        /// unless its LblbRight skin or later code supplies text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblInterveningKey() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblInterveningKey = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblInterveningKey";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtIntervenant; with no SkinID, ApplyStyleSheetSkin applies the theme's default
        /// TextBox skin, if the theme defines one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtIntervenant() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtIntervenant = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtIntervenant";
            // A read-only TextBox ignores the value posted from the browser, so its text changes
            // only when server code sets it and is kept across postbacks through view state.
            @__ctrl.ReadOnly = true;
            @__ctrl.CssClass = "TxtStandard";
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFind; no ImageUrl is set, so its image comes from the ImgBtnFilter skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFind() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnFind = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFind";
            // No ValidationGroup is set and ImageButton causes validation by default, so this
            // click validates the default group, which here holds RequiredFieldValidator1 and
            // RequiredFieldValidator3.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFind_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the username label; its Text is assigned after the skin, so a skin cannot replace
        /// it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblUserName() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblUserName = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUserName";
            @__ctrl.Text = "Nom";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtUsername; RfvalidTxtUsername finds it through the ID set here, so the two
        /// strings must be changed together.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtUsername() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtUsername = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtUsername";
            @__ctrl.CssClass = "TxtStandard";
            return @__ctrl;
        }

        /// <summary>
        /// Builds RfvalidTxtUsername, the required-field check on TxtUsername in the Save group.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRfvalidTxtUsername() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RfvalidTxtUsername = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvalidTxtUsername";
            // ControlToValidate is resolved by ID inside the validator's naming container; panels
            // are not naming containers, so the input and validator both resolve within this user
            // control and the plain ID suffices.
            @__ctrl.ControlToValidate = "TxtUsername";
            // ErrorMessage is what a validation summary lists; the text shown beside the field is
            // the literal added below.
            @__ctrl.ErrorMessage = "RequiredFieldValidator";
            // When this check fails, focus is moved to TxtUsername.
            @__ctrl.SetFocusOnError = true;
            // Only a control whose ValidationGroup is also Save, here ImgBtnSave, runs this check;
            // buttons in other groups leave it unevaluated.
            @__ctrl.ValidationGroup = "Save";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // A Label-based control with no children turns an added LiteralControl into its Text,
            // so the validator shows an asterisk beside the field while ErrorMessage stays for a
            // summary.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("*"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the password label with fixed Text set after the skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblPassword() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblPassword = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPassword";
            @__ctrl.Text = "Mot de passe";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtPassword, the reference value that CompareValidator1 checks the confirmation
        /// against.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtPassword() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtPassword = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPassword";
            @__ctrl.CssClass = "TxtStandard";
            // Password mode renders an input of type password and does not write the current Text
            // back into the page, so the field comes back empty after every postback, including
            // one that fails validation.
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.Password;
            return @__ctrl;
        }

        /// <summary>
        /// Builds RfvalidTxtPassword in the same shape as RfvalidTxtUsername, applied to
        /// TxtPassword with its own ErrorMessage.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRfvalidTxtPassword() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RfvalidTxtPassword = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvalidTxtPassword";
            @__ctrl.ControlToValidate = "TxtPassword";
            @__ctrl.ErrorMessage = "Notification obligatoire";
            @__ctrl.SetFocusOnError = true;
            @__ctrl.ValidationGroup = "Save";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("*"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the confirmation label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblConfirmPassword() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblConfirmPassword = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfirmPassword";
            @__ctrl.Text = "Confirmer le mot de passe";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtConfirmPassword, which is checked by both RequiredFieldValidator2 and
        /// CompareValidator1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtConfirmPassword() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtConfirmPassword = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtConfirmPassword";
            @__ctrl.CssClass = "TxtStandard";
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.Password;
            return @__ctrl;
        }

        /// <summary>
        /// Builds RequiredFieldValidator2; it is needed beside CompareValidator1 because a compare
        /// validator treats an empty input as valid, so an empty confirmation would otherwise pass.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator2() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator2 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator2";
            @__ctrl.ControlToValidate = "TxtConfirmPassword";
            @__ctrl.ErrorMessage = "Notification obligatoire";
            @__ctrl.SetFocusOnError = true;
            @__ctrl.ValidationGroup = "Save";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("*"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds CompareValidator1. With no Operator or Type set it uses Equal and String, so the
        /// texts must match exactly: Abc against abc fails, Abc against Abc passes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.CompareValidator @__BuildControlCompareValidator1() {
            global::System.Web.UI.WebControls.CompareValidator @__ctrl = new global::System.Web.UI.WebControls.CompareValidator();
            this.CompareValidator1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "CompareValidator1";
            // ControlToCompare names the reference input and ControlToValidate the checked one;
            // swapping them would move the asterisk to the password field.
            @__ctrl.ControlToCompare = "TxtPassword";
            @__ctrl.ControlToValidate = "TxtConfirmPassword";
            @__ctrl.ErrorMessage = "CompareValidator";
            // Sharing the Save group means that after an ImgBtnSave click Page.IsValid reflects
            // all four Save checks together.
            @__ctrl.ValidationGroup = "Save";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("*"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblFollowUp as an Anthem label rather than a System.Web one; it has no SkinID or
        /// Text here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblFollowUp() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblFollowUp = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowUp";
            // CssClass LblRight is set here and, just below, a raw style attribute is written
            // through IAttributeAccessor into the control's Attributes, so both are rendered on
            // the element.
            @__ctrl.CssClass = "LblRight";
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("style", "text-align: right");
            return @__ctrl;
        }

        /// <summary>
        /// Builds RbtFollowUp, the only Anthem list control in the tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.RadioButtonList @__BuildControlRbtFollowUp() {
            global::Anthem.RadioButtonList @__ctrl = new global::Anthem.RadioButtonList();
            this.RbtFollowUp = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtFollowUp";
            @__ctrl.CssClass = "LblRight";
            // AutoCallBack is an Anthem property; no selection-changed handler is wired in this
            // builder, unlike DrpProfile.
            @__ctrl.AutoCallBack = true;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The only child passed in is a whitespace literal and no ListItem is declared, so the
            // list has no options as built.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the language label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblLanguage() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblLanguage = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLanguage";
            @__ctrl.Text = "Language";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpLangue with no items and no event handler, so a change of selection reaches
        /// the server only when some other control submits the form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList @__BuildControlDrpLangue() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpLangue = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpLangue";
            @__ctrl.CssClass = "drpStandard";
            // Unit(60, Pixel) renders as a width of 60px; all five drop-downs in PnlNewUser use
            // this same width.
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(60, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the theme label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblTheme() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTheme = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTheme";
            @__ctrl.Text = "Theme";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpTheme, shaped exactly like DrpLangue: no items, no handler, 60px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList @__BuildControlDrpTheme() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpTheme = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpTheme";
            @__ctrl.CssClass = "drpStandard";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(60, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the profile label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblProfile() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblProfile = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProfile";
            @__ctrl.Text = "Profile";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpProfile, the only drop-down in the tree that posts back on its own and has a
        /// server handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList @__BuildControlDrpProfile() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpProfile = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpProfile";
            @__ctrl.CssClass = "drpStandard";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(60, global::System.Web.UI.WebControls.UnitType.Pixel);
            // SelectedIndexChanged is raised on a postback whose posted selection differs from the
            // one kept in view state, and runs DrpProfile_SelectedIndexChanged on the base class.
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.DrpProfile_SelectedIndexChanged);
            // AutoPostBack makes the browser submit the form as soon as the selection changes;
            // without it the handler would run only on the next submit by another control.
            @__ctrl.AutoPostBack = true;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // As with RbtFollowUp, only a whitespace literal is added and no ListItem, so the
            // options start empty.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds RequiredFieldValidator1 on DrpProfile. It has no ValidationGroup, so it belongs
        /// to the default group rather than Save, and an ImgBtnSave click does not evaluate it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator1() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator1";
            @__ctrl.ControlToValidate = "DrpProfile";
            // No literal child is added, so the validator has no Text and displays its
            // ErrorMessage, the asterisk, beside the drop-down.
            @__ctrl.ErrorMessage = "*";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the confidentiality label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblConfident() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblConfident = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfident";
            @__ctrl.Text = "Confidentalité";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpConfident, shaped like DrpLangue: no items, no handler, 60px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList @__BuildControlDrpConfident() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpConfident = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConfident";
            @__ctrl.CssClass = "drpStandard";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(60, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the activity label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblActivity() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblActivity = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblActivity";
            @__ctrl.Text = "Activité";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpActivity, shaped like DrpLangue: no items, no handler, 60px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList @__BuildControlDrpActivity() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpActivity = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpActivity";
            @__ctrl.CssClass = "drpStandard";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(60, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the IP label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblIP() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblIP = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIP";
            @__ctrl.Text = "IP";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtIP, an editable text box with no validator attached anywhere in this tree.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtIP() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtIP = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtIP";
            @__ctrl.CssClass = "TxtStandard";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the comment label with fixed Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblComment() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Text = "Commantaire";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtComment as a 240 by 90 pixel multi-line box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(90, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(240, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.CssClass = "TxtStandard";
            // MultiLine renders a textarea, so the Width and Height above size the editing area
            // itself and the text can hold line breaks.
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.MultiLine;
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlTable, a 620px-wide panel that holds only a whitespace literal as built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlTable() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlTable = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlTable";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(620, global::System.Web.UI.WebControls.UnitType.Pixel);
            // ScrollBars.Auto renders overflow auto, so content wider than 620px scrolls inside
            // the panel instead of widening the page.
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                       \r\n                "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSave; no ImageUrl is set, so its image comes from the ImgBtnSave skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSave";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // Clicking it validates only the Save group: the username, password, confirmation and
            // comparison checks, but not RequiredFieldValidator1.
            @__ctrl.ValidationGroup = "Save";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnCancel; its ImageUrl, assigned after the skin, overrides any image the
        /// ImgBtnCancel skin sets.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.ImageUrl = "~/Images/img_cancel1.gif";
            // With no ValidationGroup and CausesValidation at its default, this click evaluates
            // the default group, which holds RequiredFieldValidator1 and RequiredFieldValidator3.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds PanelEditMenu, a one-row table with ImgBtnSave and ImgBtnCancel in two
        /// middle-aligned cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table markup is split across literals: this one opens the table, row and first
            // cell, and the literals after each button close and open cells, so moving a button
            // means editing the literals on both sides of it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    <table cellpadding=\"0\" cellspacing=\"0\">\r\n                        <tr>\r\n                            <td valign =\"middle\">\r\n                                "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnSave());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            </td>\r\n                            <td valign=\"middle\">\r\n                                "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnCancel());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            </td>\r\n                        </tr>\r\n                    </table>\r\n                "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail, the only server control inside PnlDetail; it gets no Text here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblbDarkCenter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlDetail, a full-width table that wraps LblDetail in one centred cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                <table cellpadding=\"0\" width=\"100%\" cellspacing=\"0\">\r\n                    <tr >\r\n                        <td align=\"center\" >\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblDetail());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>                                        \r\n                    </tr>\r\n                </table>\r\n            "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlNewUser, the first top-level panel. Child builders are called in render order
        /// between the literal chunks around them, so the order of these calls is the order of the
        /// controls in the output, and each child's field is assigned as its builder runs.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlNewUser() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlNewUser = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewUser";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the outer table and the first row's inner table, which holds the four image
            // buttons, LblInterveningKey, TxtIntervenant and ImgBtnFind in fixed-width cells.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td colspan =\"2\">\r\n                <table id=\"Table1\" style=\"width: 100%\" cellpadding=\"0\" cellspacing=\"0\">\r\n                   <tr style=\"height:20px\">\r\n                       <td style=\"width:10px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnDebut());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                       </td>\r\n                       <td style=\"width:10px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnPrés());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                       </td>\r\n                       <td style=\"width:10px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnSuiv());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                       </td>\r\n                       <td style=\"width:10px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnFin());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                       </td>\r\n                       <td style=\"width:170px\" align=\"center\">\r\n                           "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblInterveningKey());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                       </td>\r\n                       <td style=\"width:150px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtIntervenant());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                      </td>\r\n                      <td style=\"width:10px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnFind());
            // Closes the first row and opens the form table, whose rows pair a 210px right-aligned
            // label cell with a 430px left-aligned input cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                      </td>\r\n                    </tr>\r\n                </table>\r\n            </td>                  \r\n        </tr>\r\n        <tr>\r\n            <td colspan =\"2\">\r\n                <table cellpadding=\"0\" cellspacing=\"0\" style=\"width:100%\">\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblUserName());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtUsername());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                          \r\n                           "));
            // Each validator is added right after its input in the same cell, so its asterisk
            // appears next to the field it checks.
            @__parser.AddParsedSubObject(this.@__BuildControlRfvalidTxtUsername());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>                        \r\n                    </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblPassword());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtPassword());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                          \r\n                           "));
            @__parser.AddParsedSubObject(this.@__BuildControlRfvalidTxtPassword());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>  \r\n                    </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblConfirmPassword());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtConfirmPassword());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                          \r\n                           "));
            @__parser.AddParsedSubObject(this.@__BuildControlRequiredFieldValidator2());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            // Both checks on TxtConfirmPassword sit in one cell, so either asterisk appears beside
            // the confirmation field.
            @__parser.AddParsedSubObject(this.@__BuildControlCompareValidator1());
            // This row is 55px high where the neighbouring rows are 25px, leaving room for the
            // radio list.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>  \r\n                    </tr>\r\n                   <tr style=\"height:55px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                             "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblFollowUp());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlRbtFollowUp());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>                        \r\n                   </tr>\r\n                   <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblLanguage());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlDrpLangue());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                   </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblTheme());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlDrpTheme());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                    </tr>\r\n                    <tr>\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblProfile());
            // The profile row carries its 25px height on the input cell instead of on the row.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px; height:25px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlDrpProfile());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlRequiredFieldValidator1());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                    </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblConfident());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlDrpConfident());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n\r\n                    </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblActivity());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlDrpActivity());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                            \r\n                        </td>\r\n                    </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblIP());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtIP());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                    </tr>\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblComment());
            // The comment row's input cell is 85px high while the textarea it holds is 90px.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                        <td align=\"left\" style=\"width:430px; height:85px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtComment());
            // Closes the form table and opens a full-width row for PnlTable; PanelEditMenu and
            // PnlDetail follow in rows of their own.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td> \r\n                    </tr>                  \r\n                </table>\r\n            </td>\r\n        </tr>\r\n        <tr>   \r\n            <td colspan=\"2\">     \r\n                "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlTable());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("            \r\n            </td>               \r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            @__parser.AddParsedSubObject(this.@__BuildControlPanelEditMenu());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n            </td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlDetail());
            // Closes the outer table, which ends the content of PnlNewUser.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblTitle with the lblTitle skin and fixed Text; it heads PnlNewProfile.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblTitle() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "lblTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.Text = "Profile";
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblLabel with the LblbRight skin and no Text here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblLabel() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblbRight";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtLabel, the single text input of PnlNewProfile, checked by
        /// RequiredFieldValidator3.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtLabel() {
            global::System.Web.UI.WebControls.TextBox @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.CssClass = "TxtStandard";
            return @__ctrl;
        }

        /// <summary>
        /// Builds RequiredFieldValidator3. It has no ValidationGroup, ErrorMessage or literal
        /// child, so it sits in the default group and has no display text set here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator3() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            // TxtLabel is found by this ID within the user control's naming container, as with the
            // other validators.
            @__ctrl.ControlToValidate = "TxtLabel";
            return @__ctrl;
        }

        /// <summary>
        /// Builds Pnl, a 620px scrolling panel that, like PnlTable, holds only whitespace as built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnl() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(620, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("                       \r\n                        "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnProfileSave with the same skin as ImgBtnSave but its own Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnProfileSave() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnProfileSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSave";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnProfileSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnProfileSave_Click);
            // Its group is SaveProfile, so its click evaluates only validators whose
            // ValidationGroup is SaveProfile, independently of the Save group.
            @__ctrl.ValidationGroup = "SaveProfile";
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnProfileCancel, mirroring ImgBtnCancel: explicit image after the skin, its
        /// own Click handler and no ValidationGroup.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnProfileCancel() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnProfileCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtnCancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnProfileCancel";
            @__ctrl.ImageUrl = "~/Images/img_cancel1.gif";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnProfileCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlProfileMenu, the save and cancel pair for the profile panel, in two centred
        /// cells.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlProfileMenu() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlProfileMenu = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlProfileMenu";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    <table cellpadding=\"0\" cellspacing=\"0\">\r\n                        <tr>\r\n                            <td align=\"center\" >\r\n                                "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnProfileSave());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            </td>\r\n                            <td align=\"center\" >\r\n                                "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnProfileCancel());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            </td>\r\n                        </tr>\r\n                    </table>\r\n                "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetailProfile, the only server control inside PnlDetailProfile; it gets no
        /// Text here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblDetailProfile() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDetailProfile = @__ctrl;
            @__ctrl.SkinID = "LblbDarkCenter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailProfile";
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlDetailProfile, which wraps LblDetailProfile in the same full-width centred
        /// table that PnlDetail uses.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlDetailProfile() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlDetailProfile = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailProfile";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                <table cellpadding=\"0\" width=\"100%\" cellspacing=\"0\">\r\n                    <tr >\r\n                        <td align=\"center\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblDetailProfile());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>                                        \r\n                    </tr>\r\n                </table>\r\n            "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlNewProfile, the second top-level panel: a title row, a row with LblLabel,
        /// TxtLabel and its validator in three cells, a row spanning those cells for Pnl, then the
        /// menu and detail panels.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlNewProfile() {
            global::System.Web.UI.WebControls.Panel @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlNewProfile = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewProfile";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Table2 is plain markup inside a literal, not a server control, so server code cannot
            // reach it through a field.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n   <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td colspan =\"2\">\r\n                <table id=\"Table2\" style=\"width: 100%\" cellpadding=\"0\" cellspacing=\"0\">\r\n                   <tr style=\"height:20px\">\r\n                        <td align=\"center\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblTitle());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                   </tr>\r\n                </table>\r\n            </td>                  \r\n        </tr>\r\n        <tr >\r\n            <td colspan =\"2\">\r\n                <table cellpadding=\"0\" cellspacing=\"0\" style=\"width: 100%\">\r\n                    <tr style=\"height:25px\">\r\n                        <td align=\"right\" style=\"width: 210px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlLblLabel());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                        <td align=\"left\" style=\"width:430px\">\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtLabel());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                        <td>\r\n                            "));
            @__parser.AddParsedSubObject(this.@__BuildControlRequiredFieldValidator3());
            // colspan 3 lets Pnl span the label, input and validator cells of the row above.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        </td>\r\n                    </tr>\r\n                    <tr>\r\n                        <td colspan=\"3\">\r\n                        "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnl());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("   \r\n                        </td>\r\n                    </tr>\r\n                </table>\r\n            </td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlProfileMenu());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n            </td>\r\n        </tr>\r\n        <tr>\r\n            <td  colspan=\"2\">\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlDetailProfile());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds the two top-level panels to this control in order, PnlNewUser before PnlNewProfile,
        /// each followed by a line-break literal; building each panel also builds and assigns every
        /// control inside it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_users_controls_usernew_ascx @__ctrl) {
            // The cast reaches AddParsedSubObject, through which each parsed child is added to
            // this control's Controls collection.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlNewUser());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlNewProfile());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// The framework calls this while setting up the control, ahead of its Init event, so every
        /// field is assigned before the base class's lifecycle handlers run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base call runs first so whatever setup the base classes do is complete before
            // any child control is added.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
