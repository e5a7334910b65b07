/*
 * Builds the whole control tree of a patient edit form when FrameworkInitialize runs: an outer
 * panel holding a menu strip with save and cancel image buttons, a patient panel laid out as an
 * HTML table of labels, text boxes, drop-down lists, date pickers and check boxes, and a detail
 * panel with a red message label. Each private builder creates one control, stores it in the
 * inherited field of the same name, applies the page's style-sheet skin, sets fixed properties and
 * in four cases wires an inherited event handler. Container builders call their children's
 * builders in render order, with literal HTML between them. The inherited fields stay null until
 * this tree has been built.
 */
namespace ASP {

    /// <summary>
    /// Control class for EditPatientFromCallCenter.ascx, in the form of the other compiled controls: the compiled page EditPatientFromCallCenter.aspx creates this type, and no markup for it was shipped. It builds the controls its code-behind declares, laid out as the patient editor (PatientEdit.ascx) without its record navigation.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_editpatientfromcallcenter_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_EditPatientFromCallCenter {

        /// <summary>
        /// Sets only the app-relative path, so the control knows its own location for resolving
        /// "~/" URLs and relative paths at runtime; no child controls exist yet at this point.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_editpatientfromcallcenter_ascx() {
            // The value is app-relative ("~/"), so it stays valid wherever the application is
            // mounted, but it must match the .ascx location if the control is moved.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/EditPatientFromCallCenter.ascx";
        }

        /// <summary>
        /// Builds the save button shown in the menu strip; a click posts back and runs the
        /// inherited ImgBtnSave_Click, which by default first validates the page, so the four
        /// required-field validators below are checked before that handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnSave() {
            global::Anthem.ImageButton @__ctrl = new global::Anthem.ImageButton();
            // Assigning the inherited field first is what lets the base class's handlers reach
            // this button; if this line were dropped, ImgBtnSave would stay null there.
            this.ImgBtnSave = @__ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, because that call looks the skin up
            // by this ID; properties set after the call override the skin's values.
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // The handler is attached on every build, so it is in place on each request before
            // postback events are raised; removing it leaves the button posting back with nothing
            // to run.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the cancel button next to save, with the same order of steps: field, SkinID,
        /// skin, ID, then its click handler ImgBtnCancel_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnCancel() {
            global::Anthem.ImageButton @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            // Wires the inherited cancel handler; like save, an ImageButton causes validation by
            // default, so an empty required field still makes Page.IsValid false here.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the menu strip: a 20px high, 320px wide panel aligned left, holding the save and
        /// cancel buttons separated by whitespace literals, in that order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // Unit.Parse with the invariant culture reads "20px" the same way whatever culture the
            // server or request uses, so these sizes cannot fail to parse on a locale with a
            // different decimal format.
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("20px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("320px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n\n\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlImgBtnSave());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlImgBtnCancel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n "));
            // The returned panel is added to PnlEditPatient by its builder; this builder does not
            // attach it itself.
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label above TxtName in the first table cell; its text is fixed here as
        /// "Prénom".
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblName() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblName";
            @__ctrl.Font.Bold = true;
            // This text is a plain string set at build time; nothing shown here changes it, so any
            // other wording has to be set by code in the base class.
            @__ctrl.Text = "Prénom";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the text box in the first cell; it starts disabled and is limited to 50
        /// characters, and RequiredFieldValidator2 checks it on postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox @__BuildControlTxtName() {
            global::Anthem.TextBox @__ctrl = new global::Anthem.TextBox();
            this.TxtName = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtName";
            @__ctrl.MaxLength = 50;
            // With AutoUpdateAfterCallBack on, Anthem re-renders this box after each callback, so
            // a value assigned on the server during a callback reaches the browser without a full
            // postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            // A disabled input is not sent back by browsers, so on postback its text comes from
            // view state rather than from the user; the disabled state only lifts if server code
            // changes Enabled.
            @__ctrl.Enabled = false;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("130px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label above TxtFirstName; its text starts empty, so the second cell
        /// shows no heading unless code sets one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblFirstName() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblFirstName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFirstName";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the second disabled, 50-character text box, sized and skinned like TxtName but
        /// without the raw style attribute; RequiredFieldValidator3 checks it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox @__BuildControlTxtFirstName() {
            global::Anthem.TextBox @__ctrl = new global::Anthem.TextBox();
            this.TxtFirstName = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFirstName";
            @__ctrl.MaxLength = 50;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Enabled = false;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("130px", global::System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label that heads DTPBirthDate in the second row; the patient panel puts
        /// a red 12pt asterisk right after it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblAge() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblAge = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAge";
            @__ctrl.Text = "Code Patient";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the date picker under LblAge; no SkinID is set, so ApplyStyleSheetSkin can only
        /// apply a default skin for the DatePicker type, if the theme has one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPBirthDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPBirthDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPBirthDate";
            // The next and previous images use a path relative to the rendered page, while the
            // collapse and expand images use the "~/" form, so moving the hosting page can change
            // which files the first two point at.
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            // DisplayBelow is used for the pickers in the upper rows; the break, return and stop
            // pickers further down use DisplayOver instead.
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayBelow;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Situation" label above DrpSitiation in the second row's right cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblSitiation() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblSitiation = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSitiation";
            @__ctrl.Text = "Situation";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the situation drop-down list; no items are added here, so it renders empty unless
        /// code fills it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList @__BuildControlDrpSitiation() {
            global::Anthem.DropDownList @__ctrl = new global::Anthem.DropDownList();
            this.DrpSitiation = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSitiation";
            // Auto-updated after callbacks, so items or a selection set on the server during a
            // callback appear in the browser.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("130px", global::System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Sexe" label for the row that spans both columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblSexe() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblSexe = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSexe";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Sexe";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the sex drop-down list, 150px wide rather than 130px, since its cell spans both
        /// columns; like the other lists it starts with no items.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList @__BuildControlDrpSexe() {
            global::Anthem.DropDownList @__ctrl = new global::Anthem.DropDownList();
            this.DrpSexe = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSexe";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("150px", global::System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label above DTPDeseaseDate in the left cell of the fourth row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblDesease() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDesease = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDesease";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date de maladie";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the disease date picker, configured the same way as DTPBirthDate, with the
        /// calendar shown below the field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPDeseaseDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPDeseaseDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPDeseaseDate";
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayBelow;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label above DTPHospitalizationDate in the right cell of the fourth row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblHospitalization() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblHospitalization = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblHospitalization";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date d'hospitalisation";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hospitalization date picker, with the same images and DisplayBelow position
        /// as the other upper pickers.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPHospitalizationDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPHospitalizationDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPHospitalizationDate";
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayBelow;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label for the inscription date; the panel follows it with a red asterisk
        /// and an opening span that also wraps the picker below.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblInscription() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblInscription = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblInscription";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date d'inscription";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the inscription date picker, the only disabled one; RequiredFieldValidator5 still
        /// checks it on every postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPInscriptionDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPInscriptionDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPInscriptionDate";
            // Disabling it leaves the date to server code; any date the user could not enter must
            // already be set for validation to pass.
            @__ctrl.Enabled = false;
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayBelow;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold label for the start-of-treatment date, marked as required with a red
        /// asterisk in the panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblBeginTreatement() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblBeginTreatement = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBeginTreatement";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date du début de traitement";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the start-of-treatment date picker, which RequiredFieldValidator6 checks; it uses
        /// the same images and DisplayBelow position as the other upper pickers.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPBeginTreatementDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPBeginTreatementDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPBeginTreatementDate";
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayBelow;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the label above TxtConfidentInfo; unlike the labels above it, it is explicitly
        /// not bold.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblConfidentInfo() {
            global::System.Web.UI.WebControls.Label @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblConfidentInfo = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfidentInfo";
            @__ctrl.Text = "ConfidentInfo";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds a 250px wide, 20px high multi-line box in the row spanning both columns, skinned
        /// with TxtStandardFilter rather than TxtStandard.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox @__BuildControlTxtConfidentInfo() {
            global::Anthem.TextBox @__ctrl = new global::Anthem.TextBox();
            this.TxtConfidentInfo = @__ctrl;
            @__ctrl.SkinID = "TxtStandardFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtConfidentInfo";
            @__ctrl.MaxLength = 250;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("250px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("20px", global::System.Globalization.CultureInfo.InvariantCulture);
            // MultiLine makes it render as a textarea; the 20px height keeps it to about one
            // visible line, and the user scrolls for more.
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.MultiLine;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the consent check box, the only one in its row that stays enabled; TextAlign.Left
        /// puts its text before the box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlChkSign() {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            this.ChkSign = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkSign";
            // Auto-updated after callbacks, so a Checked value set on the server during a callback
            // is shown; it does not start a callback itself.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "Consentement";
            @__ctrl.TextAlign = global::System.Web.UI.WebControls.TextAlign.Left;
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = global::System.Web.UI.WebControls.FontUnit.Parse("11px", global::System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the disabled check box for full security; its value can only be changed by server
        /// code, and it is re-sent after callbacks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlChkSecurity() {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            this.ChkSecurity = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkSecurity";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Enabled = false;
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = global::System.Web.UI.WebControls.FontUnit.Parse("11px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Text = "Securité totale";
            @__ctrl.TextAlign = global::System.Web.UI.WebControls.TextAlign.Left;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the disabled active check box; it has no Text here, so only the box appears
        /// unless code gives it a caption.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlChkActive() {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            this.ChkActive = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkActive";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Enabled = false;
            @__ctrl.TextAlign = global::System.Web.UI.WebControls.TextAlign.Left;
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = global::System.Web.UI.WebControls.FontUnit.Parse("11px", global::System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the check box inside PnlBreak; it is the first of two controls here that talk to
        /// the server on their own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlchkBrakFlag() {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            this.chkBrakFlag = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "chkBrakFlag";
            @__ctrl.AutoUpdateAfterCallBack = true;
            // AutoCallBack makes each click send an Anthem callback instead of a full postback,
            // and CheckedChanged is raised there; without it the event would wait for the next
            // save or cancel.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = global::System.Web.UI.WebControls.FontUnit.Parse("11px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Bold = true;
            // White bold text is set on top of the skinned PnlMenu background it sits on; no Text
            // is given, so any caption comes from code.
            @__ctrl.ForeColor = global::System.Drawing.Color.FromName("White");
            // The inherited chkBrakFlag_CheckedChanged runs during that callback; the auto-updated
            // labels below are the ones whose changes it can push back to the browser.
            @__ctrl.CheckedChanged += new global::System.EventHandler(this.chkBrakFlag_CheckedChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds a 20px high, 320px wide strip that reuses the PnlMenu skin and holds only
        /// chkBrakFlag, so the break section gets the same header look as the menu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlBreak() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlBreak = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBreak";
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("20px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("320px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n     "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlchkBrakFlag());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the Anthem label left of DTPBreakDate; it is auto-updated, so text set in a
        /// callback handler shows without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblBreakDate() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblBreakDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBreakDate";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Bold = false;
            // Several labels in the break and stop sections start with this same text, so each one
            // only gets a distinct caption if code sets it.
            @__ctrl.Text = "Objet";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the break date picker; DisplayOver is used for this and the pickers below it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPBreakDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPBreakDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPBreakDate";
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayOver;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds a label that starts hidden with empty text; with Visible false ASP.NET renders
        /// nothing for it until server code sets Visible true.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblReturnDate() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblReturnDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblReturnDate";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Visible = false;
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the return date picker, also hidden from the start and placed right after
        /// DTPBreakDate in the same cell with no literal between them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPReturnDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPReturnDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPReturnDate";
            @__ctrl.Visible = false;
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayOver;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the auto-updated label above TxtBreakLabel in the right cell of the break row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblBreakLabel() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblBreakLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBreakLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Objet";
            return @__ctrl;
        }

        /// <summary>
        /// Builds a 150px wide, 20px high multi-line box for the break text, with MaxLength set to
        /// 150.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox @__BuildControlTxtBreakLabel() {
            global::Anthem.TextBox @__ctrl = new global::Anthem.TextBox();
            this.TxtBreakLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandardFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtBreakLabel";
            @__ctrl.MaxLength = 150;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("150px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("20px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.MultiLine;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the check box in PnlStop; like chkBrakFlag it sends an Anthem callback on each
        /// click and raises the inherited chkStopFlag_CheckedChanged there.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlchkStopFlag() {
            global::Anthem.CheckBox @__ctrl = new global::Anthem.CheckBox();
            this.chkStopFlag = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "chkStopFlag";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Names = new string[] { "Verdana" };
            @__ctrl.Font.Size = global::System.Web.UI.WebControls.FontUnit.Parse("11px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Font.Bold = true;
            @__ctrl.ForeColor = global::System.Drawing.Color.FromName("White");
            // Attached on every build so the handler is in place when the callback's events are
            // raised; dropping it leaves the click doing a callback with no server reaction.
            @__ctrl.CheckedChanged += new global::System.EventHandler(this.chkStopFlag_CheckedChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the stop section's header strip, the same size and skin as PnlBreak, holding only
        /// chkStopFlag.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlStop() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlStop = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlStop";
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("20px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("320px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n     "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlchkStopFlag());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the auto-updated label above DTPStopDate, in a row 43px high that spans both
        /// columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblStopDate() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblStopDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStopDate";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Objet";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the stop date picker with DisplayOver, matching the break pickers.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.DatePicker @__BuildControlDTPStopDate() {
            global::Privetec.Web.Controls.DatePicker @__ctrl = new global::Privetec.Web.Controls.DatePicker();
            this.DTPStopDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPStopDate";
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = global::Privetec.Web.Controls.DatePicker.CalendarDisplay.DisplayOver;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the auto-updated label above DrpStopLabel in the last table row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblStopLabel() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblStopLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStopLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Objet";
            return @__ctrl;
        }

        /// <summary>
        /// Builds a 310px wide drop-down list with 10px text, nearly the full panel width; no items
        /// are added here, so it starts empty.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList @__BuildControlDrpStopLabel() {
            global::Anthem.DropDownList @__ctrl = new global::Anthem.DropDownList();
            this.DrpStopLabel = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpStopLabel";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Size = global::System.Web.UI.WebControls.FontUnit.Parse("10px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("310px", global::System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Checks TxtFirstName on the server only; ControlToValidate is resolved by ID in the same
        /// naming container at validation time, so renaming that box without updating this string
        /// makes validation throw.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator3() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            @__ctrl.ControlToValidate = "TxtFirstName";
            // With an empty ErrorMessage and no Text, a failed check shows nothing; it only makes
            // Page.IsValid false and, through SetFocusOnError, moves focus to the empty field.
            @__ctrl.ErrorMessage = "";
            @__ctrl.SetFocusOnError = true;
            // Client script is off, so an empty field still posts back, and the check happens when
            // the page validates before the button's click handler.
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }

        /// <summary>
        /// Checks TxtName the same way; since that box is disabled, it passes only if server code
        /// has put text into it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator2() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator2 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator2";
            @__ctrl.ControlToValidate = "TxtName";
            @__ctrl.ErrorMessage = "";
            @__ctrl.SetFocusOnError = true;
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }

        /// <summary>
        /// Checks DTPInscriptionDate by ID, so that picker must expose a value that ASP.NET
        /// validation can read, and must keep that ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator5() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator5 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator5";
            @__ctrl.ControlToValidate = "DTPInscriptionDate";
            @__ctrl.ErrorMessage = "";
            @__ctrl.SetFocusOnError = true;
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }

        /// <summary>
        /// Checks DTPBeginTreatementDate, the other date marked with a red asterisk.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator6() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator6 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator6";
            @__ctrl.ControlToValidate = "DTPBeginTreatementDate";
            @__ctrl.ErrorMessage = "";
            @__ctrl.SetFocusOnError = true;
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the main 400px by 320px panel: one HTML table with two 150px columns, rows for
        /// name, code and situation, sex, disease and hospitalization dates, inscription and
        /// treatment dates, the confidential note, three check boxes, the break strip, break
        /// fields, the stop strip, stop date and stop list, followed by the four validators after
        /// the table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlPatient() {
            // Children are added in the same order they render, and the literals are raw HTML
            // fragments; the span opened before DTPInscriptionDate and DTPBeginTreatementDate
            // closes after them, so both pickers render inside red spans.
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlPatient = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPatient";
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("400px", global::System.Globalization.CultureInfo.InvariantCulture);
            // Visible is set explicitly to true, its default, so the panel renders unless server
            // code hides it.
            @__ctrl.Visible = true;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("320px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\n    <tr>\n        <td style=\"width: 150px\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblName());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlTxtName());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n        <td style=\"width: 150px\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblFirstName());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlTxtFirstName());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    <tr>\n        <td style=\"width: 150px\">\n                            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblAge());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt;color: red\">*</span><br />\n             "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPBirthDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            \n            \n            </td>\n        <td style=\"width: 150px\">\n                     "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblSitiation());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDrpSitiation());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    <tr>\n        <td colspan=\"2\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblSexe());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDrpSexe());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    <tr>\n        <td style=\"width: 150px\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblDesease());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                    <br />\n                    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPDeseaseDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                \n        </td>\n        <td style=\"width: 150px\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblHospitalization());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                    <br />\n                    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPHospitalizationDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n               \n        </td>\n    </tr>\n    <tr>\n        <td style=\"width: 150px\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblInscription());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<span\n                    style=\"color: #ff0000\">*<br />\n                    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPInscriptionDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </span>\n        </td>\n        <td style=\"width: 150px\">\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblBeginTreatement());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<span\n                    style=\"color: #ff0000\">*<br />\n                    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPBeginTreatementDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n                </span>\n        </td>\n    </tr>\n    <tr>\n        <td colspan=\"2\">\n                    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblConfidentInfo());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlTxtConfidentInfo());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    <tr>\n        <td colspan=\"2\" style=\"height: 19px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlChkSign());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlChkSecurity());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlChkActive());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    <tr>\n    <td colspan=\"2\" valign=\"top\">\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlBreak());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n     </td>\n    </tr>\n    <tr>\n        <td style=\"width: 150px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblBreakDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPBreakDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblReturnDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPReturnDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n            </td>\n        <td style=\"width: 150px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblBreakLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlTxtBreakLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    \n    <tr>\n    <td colspan=\"2\" valign=\"top\">\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlStop());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n     </td>\n    </tr>\n    <tr>\n        <td colspan=\"2\" style=\"height: 43px\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblStopDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDTPStopDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n    <tr>\n        <td colspan=\"2\">\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblStopLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n            "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlDrpStopLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\n    </tr>\n</table>\n             "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlRequiredFieldValidator3());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n             "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlRequiredFieldValidator2());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n             \n             "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlRequiredFieldValidator5());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n             "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlRequiredFieldValidator6());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n\n    "));
            // The literals rely on each other for balanced tags, so moving or removing one child
            // means editing the literals on both sides of it.
            return @__ctrl;
        }

        /// <summary>
        /// Builds the red, auto-updated message label; it starts empty, so the detail strip shows
        /// only a non-breaking space until server code sets text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDetail() {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.AutoUpdateAfterCallBack = true;
            // Color.FromName resolves "Red" to the known color by name.
            @__ctrl.ForeColor = global::System.Drawing.Color.FromName("Red");
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("270px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 318px wide detail panel around LblDetail; ScrollBars.Auto adds scroll bars
        /// only when a long message overflows it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlDetail() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("318px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlLblDetail());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the outermost 450px by 318px panel in this order: menu strip, patient panel,
        /// detail panel; it has no SkinID, so only a default Panel skin could apply.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlEditPatient() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlEditPatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlEditPatient";
            // Being auto-updated, this panel and everything in it are re-rendered after each
            // callback, so changes made by the two flag handlers anywhere in the form reach the
            // browser.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = global::System.Web.UI.WebControls.Unit.Parse("450px", global::System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Visible = true;
            @__ctrl.Width = global::System.Web.UI.WebControls.Unit.Parse("318px", global::System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlMenu());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlPatient());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlDetail());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Attaches the outer panel and a trailing newline to the control itself; everything else
        /// hangs below that panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_editpatientfromcallcenter_ascx @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.@__BuildControlPnlEditPatient());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
        }

        /// <summary>
        /// Runs when the control initializes; the base call has to come first so the framework is
        /// set up before children are added.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Builds the full tree and fills every inherited control field; handlers in the base
            // class cannot use those fields before this line has run.
            this.@__BuildControlTree(this);
        }
    }
}
