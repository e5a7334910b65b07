/*
 * Builds the server-control tree for an event editing form, plus a second form, hidden at first,
 * with a single labeled text field. FrameworkInitialize calls __BuildControlTree, which adds the
 * two top-level panels PnlNewEvent and PnlNewReferenciel. Each panel's builder calls the builders
 * of its children in markup order and inserts literal HTML between them. Each control builder
 * creates its control, stores it in the same-named base-class field, applies the page's style
 * sheet skin, then sets the ID and explicit properties and wires button clicks and list changes to
 * handlers on this instance. The tree is built once per instance, before any of those handlers can
 * run.
 */
namespace ASP {

    /// <summary>
    /// Control class for EventEdit.ascx, in the form of the other compiled controls: a compiled page
    /// names this type. It builds the control tree of the markup Modules/Projects/Controls/EventEdit.ascx.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_eventedit_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_EventEdit {

        /// <summary>
        /// Sets the template's virtual path at construction, so it is in place before
        /// FrameworkInitialize builds the children.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_eventedit_ascx() {
            // TemplateControl uses this app-relative path as the base when it resolves relative
            // URLs for this control, so relative paths resolve against the folder
            // ~/Modules/Projects/Controls/.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/EventEdit.ascx";
        }

        /// <summary>
        /// Creates ImgBtnDebut and returns it to __BuildControlPanelEditMenu, which inserts it as
        /// the first button of the menu. The builders for the other ImageButtons take the same
        /// steps with their own skin, ID and handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            // The base-class field is assigned before any property is set, so ImgBtnDebut refers
            // to this instance from the moment it exists and base-class code can read or change it
            // in later stages of the request.
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            // Values from the page's StyleSheetTheme skin for SkinID "ImgBtnDebut" are applied
            // first. Every property assigned after this call overrides the same property in the
            // skin, so the skin only supplies what this method leaves unset.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID must stay unique inside this user control, which is a naming container. The
            // rendered client id is prefixed with this control's own id, and view state and posted
            // data for the button are matched by it.
            @__ctrl.ID = "ImgBtnDebut";
            // Click is raised on a postback caused by this button, in the event-handling stage
            // after Load. ImageButton.CausesValidation defaults to true, so the page validates
            // before the handler runs.
            @__ctrl.Click += this.ImgBtnDebut_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnPrevPage, second in the menu. Its SkinID "ImgBtnPagePrés" differs from its
        /// ID, so the skin lookup and the server ID can be renamed independently.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrevPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += this.ImgBtnPrevPage_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnPrés, third in the edit menu; its skin, ID and click handler all carry the
        /// name ImgBtnPrés.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += this.ImgBtnPrés_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSuiv, fourth in the menu; the handler ImgBtnSuiv_Click is bound to this one
        /// button only.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSuiv() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += this.ImgBtnSuiv_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnNextPage, fifth in the menu, skinned through SkinID ImgBtnPAgeSuiv.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNextPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += this.ImgBtnNextPage_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFin, the sixth button, which comes before the New, Save and Cancel buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFin() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += this.ImgBtnFin_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnNew; no other control in this tree uses its skin ImgBtn_mn_new.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNew() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNew = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_new";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNew";
            @__ctrl.Click += this.ImgBtnNew_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSave with SkinID ImgBtn_mn_save, the same skin ImgBtnReferencielSave uses,
        /// so editing that skin entry changes both buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += this.ImgBtnSave_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnCancel. No ImageButton here sets CausesValidation or ValidationGroup, so
        /// this click also validates the default group, and that group includes
        /// RequiredFieldValidator3 whenever the validator is visible.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += this.ImgBtnCancel_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the menu strip at the top of PnlNewEvent: a 20px-high, 320px-wide panel that
        /// holds the nine ImageButtons, left-aligned and in order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // Unit.Parse with the invariant culture reads "20px" as 20 pixels whatever culture the
            // server runs under.
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            // Renders as a left text alignment on the panel's div, so the inline buttons start at
            // its left edge.
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnDebut());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnPrevPage());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnPrés());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSuiv());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnNextPage());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnFin());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnNew());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnSave());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnCancel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            // Children render in the order they were added: a whitespace literal before each of
            // the nine buttons and one after the last, ten literals in all. Whitespace between
            // inline image inputs shows as a small gap in the browser, so removing a literal
            // pushes two buttons together.
            return @__ctrl;
        }

        /// <summary>
        /// Builds the "Event" caption above DrpEvent. Font.Bold is set after the skin, so the
        /// caption is bold whatever LblStandard defines.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblEvent() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEvent = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEvent";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Event";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpEvent, a 300px list that matches the width of the table it sits in. No items
        /// are added here, so the list renders empty unless items are added or bound later in the
        /// request.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpEvent() {
            System.Web.UI.WebControls.DropDownList @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpEvent = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpEvent";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("300px", System.Globalization.CultureInfo.InvariantCulture);
            // AutoPostBack makes the browser submit the whole form as soon as the selection
            // changes, without waiting for a button click.
            @__ctrl.AutoPostBack = true;
            // On that postback, SelectedIndexChanged fires only if the posted selection differs
            // from the one kept in view state from the previous request. Choosing the entry that
            // is already selected raises nothing.
            @__ctrl.SelectedIndexChanged += this.DrpEvent_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Role" caption for DrpCallingRole; LblConcerningRole shows the same text
        /// for the lower pair of lists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCallingRole() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCallingRole = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingRole";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Role";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpCallingRole as an Anthem.DropDownList, 250px wide, so that selection changes
        /// can go through Anthem callbacks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpCallingRole() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpCallingRole = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCallingRole";
            // With AutoCallBack on, a change of selection sends an Anthem callback to the server
            // instead of a full postback, and that callback raises SelectedIndexChanged.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            // DrpCallingRole_SelectedIndexChanged runs during that callback. It is the only hook
            // this tree provides for reacting to a change of calling role.
            @__ctrl.SelectedIndexChanged += this.DrpCallingRole_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Actor" caption above DrpCallingActor.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCallingActor() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCallingActor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingActor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Actor";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpCallingActor. It sets neither AutoCallBack nor a change handler, so a new
        /// selection reaches the server only with the next postback or callback that another
        /// control starts.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpCallingActor() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpCallingActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCallingActor";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Role" caption of the concerning pair, the same text as LblCallingRole.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblConcerningRole() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblConcerningRole = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningRole";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Role";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpConcerningRole with the same setup as DrpCallingRole: 250px wide, AutoCallBack
        /// on, and its own change handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpConcerningRole() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpConcerningRole = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConcerningRole";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            // The handler is attached after AutoCallBack and Width are set; the callback raises it
            // only for this list.
            @__ctrl.SelectedIndexChanged += this.DrpConcerningRole_SelectedIndexChanged;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Actor" caption above DrpConcerningActor.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblConcerningActor() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblConcerningActor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningActor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Actor";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpConcerningActor with the same setup as DrpCallingActor: no AutoCallBack and no
        /// handler, so its value travels only with another control's request.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList @__BuildControlDrpConcerningActor() {
            Anthem.DropDownList @__ctrl = new Anthem.DropDownList();
            this.DrpConcerningActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConcerningActor";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold caption "Catégorie" above DrpCategory.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCategory() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCategory = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCategory";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Catégorie";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpCategory, a plain 170px DropDownList with no AutoPostBack and no handler, so
        /// its selection is read only when another control posts the form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpCategory() {
            System.Web.UI.WebControls.DropDownList @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpCategory = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCategory";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("170px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Date" caption above DTPEventDate.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblEventDate() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DTPEventDate, the date picker in the seventh row of the event table, and sets its
        /// calendar and button image paths.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Privetec.Web.Controls.DatePicker @__BuildControlDTPEventDate() {
            Privetec.Web.Controls.DatePicker @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPEventDate = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin applies the theme's default DatePicker
            // skin, if the theme defines one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPEventDate";
            // The two calendar images use a path that is relative and climbs three folders, while
            // the expand and collapse buttons use "~" paths that start at the application root.
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = ((Privetec.Web.Controls.DatePicker.CalendarDisplay)(3));
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Commentaire" caption above TxtComment.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblComment() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Commentaire";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtComment, a 299px by 40px comment box. It uses SkinID LblStandard, the same id
        /// as the labels. Skins are keyed by control type as well as SkinID, so only a TextBox
        /// entry under that id affects it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
            System.Web.UI.WebControls.TextBox @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("40px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("299px", System.Globalization.CultureInfo.InvariantCulture);
            // MultiLine renders a textarea, so the 40px Height above sets its visible height, and
            // line breaks the user types are posted back.
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            return @__ctrl;
        }

        /// <summary>
        /// Builds Pnl1, the field area of the event form: a 320px panel with the PnlWebPartDetail
        /// skin that holds a borderless 300px table with one row per field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl1() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px\">\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblEvent());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpEvent());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblCallingRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpCallingRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblCallingActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpCallingActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblConcerningRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpConcerningRole());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblConcerningActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpConcerningActor());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblCategory());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDrpCategory());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblEventDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlDTPEventDate());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblComment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtComment());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n        </table>\n    "));
            // The table markup is split across the literals. The first opens the table, a row and
            // a cell; each middle literal either adds a <br /> under a caption or closes one row
            // and opens the next; the last closes the table. That gives eight rows: Event, calling
            // Role, calling Actor, concerning Role, concerning Actor, Catégorie, Date and
            // Commentaire. A new field needs its own row-closing and row-opening literals, or the
            // HTML nesting breaks.
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail, a 270px label in red 11px Verdana. It has no SkinID, so only a default
        /// Label skin, if any, applies before these settings.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] { "verdana" };
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px", System.Globalization.CultureInfo.InvariantCulture);
            // ColorTranslator.FromHtml accepts the color name "Red" as well as hex forms and
            // returns the named color.
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("Red");
            // Visible is set to true explicitly, but no Text is set here, so the label renders an
            // empty span until its Text is filled.
            @__ctrl.Visible = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("270px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlDetail, the 320px panel under the event form that wraps LblDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // ScrollBars.Auto renders overflow as auto. Scroll bars appear only if the content
            // exceeds a size limit, and no Height is set here, so any limit comes from the
            // PnlDetail skin or from later code.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDetail());
            // No literal follows LblDetail, so the panel's div closes directly after the label's
            // span.
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlNewEvent, the first top-level panel, which stacks the menu, Pnl1 and PnlDetail
        /// in that order. It sets no Visible value, so it renders by default.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewEvent() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNewEvent = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewEvent";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPanelEditMenu());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnl1());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlDetail());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnReferencielSave. It has no ValidationGroup, so it validates the default
        /// group. In the browser an empty TxtLabel stops the submit where client script runs; on
        /// the server Page.IsValid is false before the click handler runs.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnReferencielSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnReferencielSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielSave";
            @__ctrl.Click += this.ImgBtnReferencielSave_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnReferencielCancel. It also causes validation by default, so with client
        /// script enabled an empty TxtLabel can stop this cancel click from posting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnReferencielCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnReferencielCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielCancel";
            @__ctrl.Click += this.ImgBtnReferencielCancel_Click;
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlReferencielMenu with the same PnlMenu skin, 20px height, left alignment and
        /// 320px width as PanelEditMenu, but it holds only a Save button and a Cancel button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlReferencielMenu() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlReferencielMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlReferencielMenu";
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnReferencielSave());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlImgBtnReferencielCancel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblTitle, the bold text that fills the first row of Pnl by itself.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTitle() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Title";
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblLabel. It is the only LblStandard label here that does not set Font.Bold, so
        /// its font weight comes from the skin alone.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblLabel() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Text = "Label";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtLabel, a 260px single-line box skinned by TxtStandard. RequiredFieldValidator3
        /// finds it through this ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtLabel() {
            System.Web.UI.WebControls.TextBox @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("260px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds RequiredFieldValidator3. It fails when TxtLabel is empty or holds only
        /// whitespace, because the value is trimmed before it is compared with the empty
        /// InitialValue.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator3() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            // ControlToValidate is resolved by ID inside this naming container. If TxtLabel is
            // renamed and this string is not, the validator throws when it looks the control up.
            @__ctrl.ControlToValidate = "TxtLabel";
            // With an empty ErrorMessage, a ValidationSummary lists no text for this validator;
            // the "*" content added below is what appears beside the box.
            @__ctrl.ErrorMessage = "";
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("*"));
            // The "*" literal is the validator's inner content, so it shows only while validation
            // fails. It appears next to the red asterisk from the table markup, which is always
            // shown.
            return @__ctrl;
        }

        /// <summary>
        /// Builds Pnl, the field area of PnlNewReferenciel: a 320px panel with a 300px table of two
        /// rows, the title row and the label field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px\">\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblTitle());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n            <tr><td>"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlTxtLabel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\n                "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlRequiredFieldValidator3());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("</td></tr>\n        </table>\n    "));
            // The second row holds, in order, the caption, a <br />, TxtLabel, a fixed red 12pt
            // asterisk in a span, and the validator, so the field and both asterisks share one
            // cell.
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetailReferenciel with the same red 11px Verdana font and 270px width as
        /// LblDetail, for text shown under the second form.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetailReferenciel() {
            System.Web.UI.WebControls.Label @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetailReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailReferenciel";
            @__ctrl.Font.Names = new string[] { "verdana" };
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("11px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.ForeColor = System.Drawing.ColorTranslator.FromHtml("Red");
            @__ctrl.Visible = true;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("270px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlDetailReferenciel around that label. It sets no ScrollBars value, so how it
        /// handles overflow depends only on the PnlDetail skin, if any.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetailReferenciel() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetailReferenciel = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailReferenciel";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlLblDetailReferenciel());
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlNewReferenciel, the second top-level panel, holding its menu, Pnl and
        /// PnlDetailReferenciel in that order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewReferenciel() {
            System.Web.UI.WebControls.Panel @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNewReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewReferenciel";
            // A Panel with Visible false renders no HTML for itself or its children. The children
            // still exist and keep view state. While hidden, its validator counts as valid, so an
            // empty TxtLabel does not block the event form's buttons. Setting Visible to true
            // later in a request renders them with their state.
            @__ctrl.Visible = false;
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("320px", System.Globalization.CultureInfo.InvariantCulture);
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlReferencielMenu());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnl());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlDetailReferenciel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds the two top-level panels as direct children of this control, each with whitespace
        /// literals around it. PnlNewEvent is added first, so it renders above PnlNewReferenciel
        /// whenever both are visible.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_eventedit_ascx @__ctrl) {
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n\n\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlNewEvent());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(this.__BuildControlPnlNewReferenciel());
            ((System.Web.UI.IParserAccessor)(@__ctrl)).AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
        }

        /// <summary>
        /// The framework calls this when it initializes the control, before Init. All child
        /// controls and base-class fields therefore exist by the time Init and Load handlers run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Passing this as the parent makes both top-level panels direct children of this user
            // control, so they fall inside its naming container and their client ids carry its id
            // as a prefix.
            this.@__BuildControlTree(this);
        }
    }
}
