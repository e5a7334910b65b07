/*
 * Builds the full control tree for an event-entry user control and hooks the tree to handlers that
 * live in the base class Modules_Projects_Controls_EventNew. FrameworkInitialize calls
 * __BuildControlTree, which builds two sibling panels. Each builder method creates one control,
 * stores it in the matching inherited field, applies the page's stylesheet skin and then sets
 * explicit properties, and each container builder calls its children's builders in render order.
 * The first panel (PnlNewEvent) holds a save/cancel menu and a column of labelled inputs for an
 * event, with a detail panel below. The second (PnlNewReferenciel) starts hidden and holds its own
 * save/cancel menu, a required text field and its own detail panel. Nothing here reads input;
 * handlers and data binding sit in the base class.
 */
namespace ASP {
    
    
    /// <summary>
    /// Every field assigned below (ImgBtnSave, DrpEvent, Pnl1 and so on) and every event handler
    /// wired below is declared in the base class. Once FrameworkInitialize has run, the base-class
    /// code can use those fields as live controls that are already in the tree.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScope()]
    public class modules_projects_controls_eventnew_ascx : Modules.Projects.Controls.Modules_Projects_Controls_EventNew {
        
        /// <summary>
        /// Static, so all instances in the app domain share this one flag.
        /// </summary>
        private static bool __initialized;

        /// <summary>
        /// The constructor does not build any controls. It records the control's app-relative path
        /// and sets the shared flag. The controls are built later, when the framework calls
        /// FrameworkInitialize.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_projects_controls_eventnew_ascx() {
            // TemplateSourceDirectory is derived from this path, so relative URLs that the control
            // resolves, for example through ResolveUrl, resolve against
            // ~/Modules/Projects/Controls/.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/EventNew.ascx";
            // The first instance ever constructed turns the flag from false to true. Every later
            // instance finds it already true and skips the assignment.
            if ((modules_projects_controls_eventnew_ascx.__initialized == false)) {
                modules_projects_controls_eventnew_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the save button for the event menu and makes it reachable from the base class as
        /// ImgBtnSave. PanelEditMenu calls this builder and is its only caller.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            
            #line 363 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.ImgBtnSave = @__ctrl;
            // SkinID has to be assigned before ApplyStyleSheetSkin. Otherwise the default skin for
            // ImageButton is applied instead of the ImgBtn_mn_save skin, and the skin probably
            // supplies the button's image, since no ImageUrl is set here.
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID is set before the button joins its parent. Its UniqueID is built inside the
            // user control's naming container, so postback data and the click event find their way
            // back to it.
            @__ctrl.ID = "ImgBtnSave";
            // CausesValidation is left at its default of true. A click therefore runs page
            // validation before ImgBtnSave_Click is raised, and the handler runs whatever the
            // result, so checking IsValid is left to the handler.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            
            #line default
            // The caller adds the returned button to its parent. Until that happens the button is
            // not in the tree and does not render.
            return @__ctrl;
        }
        
        /// <summary>
        /// Same pattern as the save button, using the cancel skin. Clicking it also triggers page
        /// validation, because CausesValidation keeps its default of true.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            
            #line 364 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            // ImgBtnCancel_Click lives in the base class. Only its wiring appears here.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the narrow menu strip at the top of the event panel and fills it with the save
        /// and cancel buttons, in that order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 362 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // Height, alignment and width are set after ApplyStyleSheetSkin, so they take
            // precedence over any matching values in the PnlMenu skin. The strip ends up 320px
            // wide and 20px high, which is the same width as the other panels in PnlNewEvent.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            // IParserAccessor.AddParsedSubObject appends each child to the panel's Controls
            // collection. The order of the calls below becomes the render order.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 366 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // Literal whitespace is added between the buttons so the rendered HTML keeps the
            // spacing from the control's layout. Leaving these literals out changes only the
            // whitespace, not how the buttons behave.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            #line default
            
            #line 367 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The child is built completely, including its field assignment and event wiring,
            // before it is added. The save button renders to the left of the cancel button because
            // it is added first.
            System.Web.UI.WebControls.ImageButton __ctrl1 = this.__BuildControlImgBtnSave();
            
            #line default
            
            #line 367 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 367 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            #line default
            
            #line 368 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The cancel button is added second, so it renders after the save button inside the
            // strip.
            System.Web.UI.WebControls.ImageButton __ctrl2 = this.__BuildControlImgBtnCancel();
            
            #line default
            
            #line 368 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
            
            #line 368 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 369 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            // The finished strip, with both buttons inside it, goes back to
            // __BuildControlPnlNewEvent.
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the bold caption that sits above the event drop-down. Later captions follow the
        /// same shape and differ only in ID and text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblEvent() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 371 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblEvent = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEvent";
            // Bold is set after the LblStandard skin has been applied, so this value wins over any
            // font weight the skin sets.
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Event";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the event picker. It is the only input in this form that causes a full page
        /// postback when its selection changes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DropDownList __BuildControlDrpEvent() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            
            #line 372 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DrpEvent = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpEvent";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            // With AutoPostBack set, changing the selection submits the form straight away. The
            // server then raises DrpEvent_SelectedIndexChanged during postback event handling,
            // which comes after Load.
            @__ctrl.AutoPostBack = true;
            // The handler runs only when the posted selected value differs from the one in view
            // state. Picking the item that is already selected raises nothing.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpEvent_SelectedIndexChanged);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The caption for the calling-role drop-down. It uses the same skin and bold override as
        /// the other captions.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblCallingRole() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 379 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblCallingRole = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingRole";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Role";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds an Anthem drop-down for the calling role, 250px wide, which is narrower than the
        /// 300px event picker.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpCallingRole() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            
            #line 380 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DrpCallingRole = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCallingRole";
            // AutoCallBack makes a selection change send an asynchronous callback instead of a
            // full postback. DrpCallingRole_SelectedIndexChanged then runs on the server without
            // reloading the page.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
            // Nothing is bound or filled here, so the items in this list and its partner
            // DrpCallingActor have to come from base-class code.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpCallingRole_SelectedIndexChanged);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The caption for the calling-actor drop-down, following the same pattern as the role
        /// caption above it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblCallingActor() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 381 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblCallingActor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallingActor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Actor";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// This Anthem drop-down sets neither AutoCallBack nor a SelectedIndexChanged handler. Its
        /// selection reaches the server only when some other control posts back or calls back.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpCallingActor() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            
            #line 382 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DrpCallingActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCallingActor";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The caption for the concerning-role drop-down. Its text is Role, the same as the
        /// calling-role caption, so only position on the page tells the two apart.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblConcerningRole() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 384 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblConcerningRole = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningRole";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Role";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Mirrors DrpCallingRole: a 250px Anthem drop-down that calls back on change.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpConcerningRole() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            
            #line 385 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DrpConcerningRole = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConcerningRole";
            // The same AutoCallBack behaviour as the calling role. A change runs
            // DrpConcerningRole_SelectedIndexChanged asynchronously.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpConcerningRole_SelectedIndexChanged);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The caption for the concerning-actor drop-down.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblConcerningActor() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 386 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblConcerningActor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConcerningActor";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Actor";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Like DrpCallingActor, this list raises no event of its own. Its value is read only when
        /// another control triggers a round trip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpConcerningActor() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            
            #line 387 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DrpConcerningActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpConcerningActor";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The category caption. Its text is a fixed string, so changing the wording means editing
        /// this builder.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblCategory() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 389 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblCategory = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCategory";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Catégorie";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The category list is a standard DropDownList with no AutoPostBack, no handler and a
        /// width of 170px, so its value is read only on a later postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DropDownList __BuildControlDrpCategory() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            
            #line 390 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DrpCategory = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpCategory";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The date caption placed above the date picker.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblEventDate() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 393 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the date picker. No SkinID is set, so ApplyStyleSheetSkin applies only the page
        /// theme's default skin for this control type, if the theme defines one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPEventDate() {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            
            #line 394 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.DTPEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPEventDate";
            // The calendar opens upward. This probably keeps it inside the 420px panel, given that
            // the picker sits near the bottom of the column.
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Up;
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The comment caption.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblComment() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 398 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Commentaire";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the multi-line comment box, 299px by 40px, which fits inside the 300px table cell
        /// that holds it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtComment() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            
            #line 399 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            // MaxLength is set to 250, the same value used for TxtLabel in the other panel.
            @__ctrl.MaxLength = 250;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(40D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(299D, System.Web.UI.WebControls.UnitType.Pixel);
            // MultiLine makes the box render as a textarea instead of a single-line input.
            // TextMode is set last, but because all of these are plain property assignments the
            // order does not matter.
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the main form body of the event panel. It is a one-column table whose rows each
        /// hold a caption, a line break and an input, in this order: event, calling role, calling
        /// actor, concerning role, concerning actor, category, date, comment.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnl1() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 377 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            // A fixed height of 420px and width of 320px, set after the PnlWebPartDetail skin so
            // they override it. Added to the 20px menu strip above, that makes 440px of the
            // parent's 450px height.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(420D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 371 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The opening table markup and first cell are added as one literal. The controls that
            // follow land inside that cell until a later literal closes it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 40px" +
                        "\">\r\n              \r\n            <tr>\r\n                <td style=\"width: 300px\">\r\n  " +
                        "                  "));
            
            #line default
            
            #line 375 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // Each row follows the same three steps: build the label, add it, then add a literal
            // holding a line break. That way every caption renders on its own line above its
            // input.
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblEvent();
            
            #line default
            
            #line 375 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 375 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 376 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The event drop-down is added right after its caption's line break. The literal after
            // it closes the row and opens the next 300px cell.
            System.Web.UI.WebControls.DropDownList __ctrl2 = this.__BuildControlDrpEvent();
            
            #line default
            
            #line 376 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
            
            #line 376 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // These literals have to stay balanced with the opening tags. Each one closes the
            // current td and tr and opens the next pair, so dropping or reordering one breaks the
            // table structure.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n          " +
                        "     <td style=\"width: 300px\">\r\n                    "));
            
            #line default
            
            #line 379 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl3 = this.__BuildControlLblCallingRole();
            
            #line default
            
            #line 379 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl3);
            
            #line default
            
            #line 379 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 380 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The calling-role Anthem drop-down goes into the second row.
            Anthem.DropDownList __ctrl4 = this.__BuildControlDrpCallingRole();
            
            #line default
            
            #line 380 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl4);
            
            #line default
            
            #line 380 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n           </tr>\r\n            <tr>\r\n               " +
                        " <td style=\"width: 300px\">\r\n                    "));
            
            #line default
            
            #line 381 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl5 = this.__BuildControlLblCallingActor();
            
            #line default
            
            #line 381 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl5);
            
            #line default
            
            #line 381 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 382 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The calling-actor drop-down goes into the third row, directly under the calling
            // role.
            Anthem.DropDownList __ctrl6 = this.__BuildControlDrpCallingActor();
            
            #line default
            
            #line 382 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl6);
            
            #line default
            
            #line 382 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>            \r\n            <tr>\r\n" +
                        "                <td style=\"width: 300px\">\r\n                    "));
            
            #line default
            
            #line 384 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl7 = this.__BuildControlLblConcerningRole();
            
            #line default
            
            #line 384 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl7);
            
            #line default
            
            #line 384 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 385 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The concerning-role drop-down goes into the fourth row.
            Anthem.DropDownList __ctrl8 = this.__BuildControlDrpConcerningRole();
            
            #line default
            
            #line 385 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl8);
            
            #line default
            
            #line 385 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"widt" +
                        "h: 300px\">\r\n                    "));
            
            #line default
            
            #line 386 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl9 = this.__BuildControlLblConcerningActor();
            
            #line default
            
            #line 386 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl9);
            
            #line default
            
            #line 386 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 387 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The concerning-actor drop-down goes into the fifth row.
            Anthem.DropDownList __ctrl10 = this.__BuildControlDrpConcerningActor();
            
            #line default
            
            #line 387 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl10);
            
            #line default
            
            #line 387 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n             <tr>\r\n                <td style=\"widt" +
                        "h: 300px\">\r\n                    "));
            
            #line default
            
            #line 389 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl11 = this.__BuildControlLblCategory();
            
            #line default
            
            #line 389 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl11);
            
            #line default
            
            #line 389 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 390 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The category drop-down goes into the sixth row.
            System.Web.UI.WebControls.DropDownList __ctrl12 = this.__BuildControlDrpCategory();
            
            #line default
            
            #line 390 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl12);
            
            #line default
            
            #line 390 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n             <tr>\r\n            <td" +
                        " style=\"width: 300px\">\r\n                "));
            
            #line default
            
            #line 393 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl13 = this.__BuildControlLblEventDate();
            
            #line default
            
            #line 393 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl13);
            
            #line default
            
            #line 393 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                 "));
            
            #line default
            
            #line 394 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The date picker goes into the seventh row, below its caption.
            Privetec.Web.Controls.DatePicker __ctrl14 = this.__BuildControlDTPEventDate();
            
            #line default
            
            #line 394 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl14);
            
            #line default
            
            #line 394 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n           </td>\r\n            </tr>\r\n            <tr>\r\n    " +
                        "            <td style=\"width: 300px\">\r\n                    "));
            
            #line default
            
            #line 398 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl15 = this.__BuildControlLblComment();
            
            #line default
            
            #line 398 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl15);
            
            #line default
            
            #line 398 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 399 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The comment box is the last input. It goes into the eighth row.
            System.Web.UI.WebControls.TextBox __ctrl16 = this.__BuildControlTxtComment();
            
            #line default
            
            #line 399 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl16);
            
            #line default
            
            #line 399 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // This closing literal ends the last cell, row and table, which balances the opening
            // markup added at the start of the panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n           </table>\r\n  " +
                        "  "));
            
            #line default
            
            #line 401 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            // Pnl1 returns with all eight labelled inputs in render order.
            // __BuildControlPnlNewEvent adds it after the menu strip.
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the label that sits inside the event detail panel. It has no text here, so
        /// anything it shows is assigned elsewhere, presumably from the base class through
        /// LblDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 405 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            // The text is white at 11px Verdana. The PnlDetail skin probably gives the panel a
            // dark background that makes it readable, but no background is set in this file.
            @__ctrl.ForeColor = System.Drawing.Color.White;
            // Visible is set to true explicitly, which is already the default. The label still
            // renders only while its parent panels are visible.
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel under the event form. It has no height, so it sizes to the label
        /// it holds.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 403 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // With ScrollBars set to Auto, the panel renders CSS overflow auto. Scroll bars appear
            // only when the content is larger than the panel.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 403 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            #line default
            
            #line 404 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The label is the panel's only control. A single whitespace literal comes before it.
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblDetail();
            
            #line default
            
            #line 404 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 404 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            // The detail panel goes back to __BuildControlPnlNewEvent, where it is added last.
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the outer event panel that holds everything for entering an event: the menu
        /// strip, then the form body Pnl1, then the detail panel PnlDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlNewEvent() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 360 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.PnlNewEvent = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewEvent";
            // 450px tall and 320px wide. The 20px menu strip plus the 420px form body take up
            // 440px of that height.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 360 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 361 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The menu is built and added first so it renders at the top, above the form.
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPanelEditMenu();
            
            #line default
            
            #line 361 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 361 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 370 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // Pnl1 comes second, between the menu strip and the detail panel.
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnl1();
            
            #line default
            
            #line 370 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
            
            #line 370 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 402 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // PnlDetail is added last, so the detail text renders below the form.
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetail();
            
            #line default
            
            #line 402 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl3);
            
            #line default
            
            #line 402 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            
            #line default
            
            #line 406 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            // The returned panel becomes the first child of the user control. It has no Visible
            // setting, so it renders by default.
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the save button for the hidden panel. It uses the same skin as ImgBtnSave but is
        /// wired to ImgBtnReferencielSave_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnReferencielSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            
            #line 446 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.ImgBtnReferencielSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielSave";
            // CausesValidation stays true, so this click validates the page, including
            // RequiredFieldValidator3, before the handler runs.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielSave_Click);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the cancel button for the hidden panel. Because CausesValidation keeps its
        /// default, a click with TxtLabel empty still marks the page invalid, and
        /// ImgBtnReferencielCancel_Click is raised anyway.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnReferencielCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            
            #line 447 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.ImgBtnReferencielCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielCancel_Click);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the menu strip for the hidden panel. It has the same skin, size and button order
        /// as PanelEditMenu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlReferencielMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 445 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.PnlReferencielMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlReferencielMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 449 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            #line default
            
            #line 450 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.ImageButton __ctrl1 = this.__BuildControlImgBtnReferencielSave();
            
            #line default
            
            #line 450 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 450 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            
            #line default
            
            #line 451 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.ImageButton __ctrl2 = this.__BuildControlImgBtnReferencielCancel();
            
            #line default
            
            #line 451 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
            
            #line 451 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 452 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The title label is the one caption with Font.Bold set to false, so it renders in normal
        /// weight even if the LblStandard skin sets bold.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblTitle() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 455 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Title";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// The bold caption above TxtLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblLabel() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 458 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Label";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the single-line text input checked by RequiredFieldValidator3. The validator
        /// finds it by the ID TxtLabel, so renaming that ID breaks validation.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtLabel() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            
            #line 459 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.TxtLabel = @__ctrl;
            // It uses the TxtStandard skin. MaxLength is 250 and the width is 260px.
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.MaxLength = 250;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the required-field check for TxtLabel. The validator fails when the trimmed text
        /// equals InitialValue, which defaults to an empty string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRequiredFieldValidator3() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            
            #line 462 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            // ControlToValidate is resolved through FindControl in the same naming container when
            // validation runs. That works because TxtLabel sits in this same user control.
            @__ctrl.ControlToValidate = "TxtLabel";
            // With client script disabled, the check runs only on the server during Page.Validate.
            // A click posts back even when the field is empty, and the failure shows up only in
            // IsValid afterwards.
            @__ctrl.EnableClientScript = false;
            @__ctrl.ErrorMessage = "";
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the form body of the hidden panel: a table with a title row and a row holding the
        /// label caption, TxtLabel, a red asterisk and the validator.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnl() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 453 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.Pnl = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(420D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 453 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The opening table, the first row and the first cell are added as one literal, so
            // LblTitle renders inside that cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position:" +
                        " static; height: 102px\">\r\n            <tr>\r\n                <td style=\"w" +
                        "idth: 297px;\" valign=\"top\">\r\n                "));
            
            #line default
            
            #line 457 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblTitle();
            
            #line default
            
            #line 457 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 457 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n       " +
                        "         <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            
            #line default
            
            #line 458 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl2 = this.__BuildControlLblLabel();
            
            #line default
            
            #line 458 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
            
            #line 458 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            
            #line default
            
            #line 459 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.TextBox __ctrl3 = this.__BuildControlTxtLabel();
            
            #line default
            
            #line 459 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl3);
            
            #line default
            
            #line 459 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // A red asterisk follows the text box to mark it as required. It is fixed literal
            // text, not part of the validator.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\r\n                    "));
            
            #line default
            
            #line 460 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The validator is added after the field it checks, in the same cell. Where it renders
            // any message depends on this position in the tree.
            System.Web.UI.WebControls.RequiredFieldValidator __ctrl4 = this.__BuildControlRequiredFieldValidator3();
            
            #line default
            
            #line 460 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl4);
            
            #line default
            
            #line 460 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // This literal closes the last cell, the last row and the table.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n        </table>\r\n    "));
            
            #line default
            
            #line 463 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the label inside the detail panel of the hidden panel. Its fixed styling is the
        /// same as LblDetail: white 11px Verdana, 270px wide, and no text set here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblDetailReferenciel() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            
            #line 465 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.LblDetailReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailReferenciel";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel of the hidden panel. It is configured the same way as PnlDetail:
        /// PnlDetail skin, scroll bars on overflow, and no fixed height.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetailReferenciel() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 463 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.PnlDetailReferenciel = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailReferenciel";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 463 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
            
            #line default
            
            #line 464 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblDetailReferenciel();
            
            #line default
            
            #line 464 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 464 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the second top-level panel with its menu strip, the form body Pnl and its detail
        /// panel, in that render order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlNewReferenciel() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            
            #line 443 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            this.PnlNewReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewReferenciel";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // The panel starts hidden. Neither it nor any of its children render until code sets
            // Visible to true, and while it is hidden RequiredFieldValidator3 counts as valid
            // because its parent is not visible.
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 443 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 444 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The menu strip is added first so its save and cancel buttons render at the top.
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPnlReferencielMenu();
            
            #line default
            
            #line 444 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 444 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 452 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnl();
            
            #line default
            
            #line 452 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
            
            #line 452 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 466 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The detail panel is added last, below the form body.
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetailReferenciel();
            
            #line default
            
            #line 466 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl3);
            
            #line default
            
            #line 466 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line default
            
            #line 467 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            
            #line default
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the two top-level panels straight into the user control, which is passed in as
        /// __ctrl. PnlNewEvent comes first and PnlNewReferenciel second, with a line break between
        /// them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(modules_projects_controls_eventnew_ascx __ctrl) {
            
            #line 360 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // Building PnlNewEvent runs its whole chain of builders, so every field in the event
            // part of the form is assigned by the time this call returns.
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPnlNewEvent();
            
            #line default
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            
            #line 360 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line default
            
            #line 360 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // A newline literal separates the two top-level panels in the rendered output.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            
            #line default
            
            #line 442 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            // The hidden panel is added last. Every inherited control field is assigned once this
            // call returns.
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnlNewReferenciel();
            
            #line default
            
            #line 442 "/ObnodexMacro_v20/Modules/Projects/Controls/EventNew.ascx"
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line default
        }
        
        /// <summary>
        /// The framework calls this before Init. After it runs, every control field is populated
        /// and every handler is wired, so base-class code in Init or Load can use them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            // The base call runs first so the framework's own initialization finishes before any
            // children are added.
            base.FrameworkInitialize();
            // The control itself is passed in as the root, so the two top-level panels become its
            // direct children.
            this.__BuildControlTree(this);
        }
    }
}
