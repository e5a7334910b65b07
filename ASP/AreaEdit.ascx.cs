/*
 * Builds, in code, the control tree of a form for editing one grouping of questions. The form has
 * a title box, role and category dropdowns, two question lists with move and transfer buttons, a
 * filter, visibility settings, and save and cancel buttons. The constructor reads a shared string
 * resource once, and FrameworkInitialize points each instance at it before __BuildControlTree
 * appends the menu, data and detail panels in that order. Each builder method creates one control,
 * stores it in a base-class field when it has one, applies the style sheet skin, sets properties
 * and handlers, and nests children in render order. Two docking zones below the lists hold
 * dockable objects whose content comes from templates.
 */
namespace ASP {
    using Anthem;
    using System.Diagnostics;
    using System.Web;
    using System.Web.Caching;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Pairs the markup at the virtual path below with the code-behind base class; the base class
    /// supplies every field and event handler referenced here.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_areaedit_ascx : Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_AreaEdit {
        /// <summary>
        /// Static, so one flag serves every instance in the application domain; it is read and set
        /// without a lock.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the shared string resource that the resource-based literal controls read from; it
        /// is loaded once and reused by every later instance.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// The constructor runs for every instance. It sets the path each time, but reads the
        /// resource only while the static flag is still false, so from then on every instance
        /// reuses that one object.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_areaedit_ascx() {
            // AppRelativeVirtualPath is what app-relative URLs inside this control are resolved
            // against. It is set first so that it is in place before any later step of this
            // instance runs.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/AreaEdit.ascx";
            // The check is not locked, so instances built at the same time on a cold start may
            // each read the resource before one sets the flag.
            if ((ASP.modules_projects_controls_questionnaires_areaedit_ascx.__initialized == false)) {
                // ReadStringResource loads the string resource tied to this type. The result is
                // kept in a static field so that FrameworkInitialize can hand the same object to
                // every instance through SetStringResourcePointer.
                ASP.modules_projects_controls_questionnaires_areaedit_ascx.__stringResource = this.ReadStringResource();
                ASP.modules_projects_controls_questionnaires_areaedit_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the docking manager, which sits first in the menu panel, ahead of the two
        /// docking zones built later inside PnlData. The RDM field assignment is what lets
        /// base-class code reach it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Telerik.WebControls.RadDockingManager __BuildControlRDM() {
            Telerik.WebControls.RadDockingManager __ctrl;
            __ctrl = new Telerik.WebControls.RadDockingManager();
            this.RDM = __ctrl;
            // Without a SkinID, ApplyStyleSheetSkin applies only the theme's default skin for this
            // control type. The properties set after it then override that skin.
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // IDs set here are the strings that FindControl lookups and client IDs are built from.
            // Renaming one breaks any code or script that looks the control up by the old string.
            __ctrl.ID = "RDM";
            // This is the library's own skin property, separate from the ASP.NET theme skin
            // applied above by ApplyStyleSheetSkin. It selects the docking manager's look by name.
            __ctrl.Skin = "Privetec";
            // Effects are off and the duration is 0, so docking objects show or hide without
            // animation. The update rate matters only when effects are on.
            __ctrl.EffectsEnabled = false;
            __ctrl.EffectsDuration = 0;
            __ctrl.EffectsUpdateRate = 100;
            return __ctrl;
        }
        
        /// <summary>
        /// Builds the menu's save button. Its click runs ImgBtnSave_Click in the base class, and
        /// the button stays reachable there through the ImgBtnSave field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSave() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnSave = __ctrl;
            // SkinID must be assigned before ApplyStyleSheetSkin, because the skin is chosen by
            // SkinID at that call. Setting it afterwards would leave the default skin in place.
            __ctrl.SkinID = "ImgBtn_mn_save";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnSave";
            // Wiring the handler here means it is attached every time the control tree is built,
            // including on each callback.
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnCancel() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnCancel = __ctrl;
            // Follows the same order as the save button: skin ID first, then the skin, then the ID
            // and handler. A click is routed to ImgBtnCancel_Click.
            __ctrl.SkinID = "ImgBtn_mn_cancel";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnCancel";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlMenu() {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlMenu = __ctrl;
            __ctrl.SkinID = "PnlMenu";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlMenu";
            // The menu bar is fixed at 20 by 550 pixels. The width matches PnlData and PnlDetail,
            // so the three stacked panels line up, and because the sizes are set after the skin
            // call they override any size in the PnlMenu skin.
            __ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(550, System.Web.UI.WebControls.UnitType.Pixel);
            // Casting to IParserAccessor reaches AddParsedSubObject, which appends each control or
            // literal to the panel's Controls collection in call order.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // Child order here is render order: docking manager, then save button, then cancel
            // button, with literal whitespace between them.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            // The docking manager is the panel's first real child, placed before the save and
            // cancel buttons.
            Telerik.WebControls.RadDockingManager __ctrl1 = this.__BuildControlRDM();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnSave();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            Anthem.ImageButton __ctrl3 = this.__BuildControlImgBtnCancel();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblTitlePavier() {
            System.Web.UI.WebControls.Label __ctrl;
            // This is a plain ASP.NET label, not an Anthem one, so it takes no part in the
            // callback updates that the Anthem controls on this form use.
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblTitlePavier = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblTitlePavier";
            // The label text is fixed here and is not localised by this class.
            __ctrl.Text = "Titre :";
            // Bold is set after ApplyStyleSheetSkin, so it wins over any font weight carried by
            // the LblDetailTitle skin.
            __ctrl.Font.Bold = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.TextBox __BuildControlTxtTitlePavier() {
            Anthem.TextBox __ctrl;
            __ctrl = new Anthem.TextBox();
            this.TxtTitlePavier = __ctrl;
            __ctrl.SkinID = "TxtStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtTitlePavier";
            // The width fits the row: the 50-pixel label cell plus this 483-pixel box gives 533
            // pixels, inside the 548-pixel table that holds them.
            __ctrl.Width = new System.Web.UI.WebControls.Unit(483, System.Web.UI.WebControls.UnitType.Pixel);
            // AutoUpdateAfterCallBack re-renders the title box after every Anthem callback, so a
            // title set on the server during a callback reaches the browser.
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblRole() {
            System.Web.UI.WebControls.Label __ctrl;
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblRole = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblRole";
            __ctrl.Font.Bold = true;
            // The size is a pixel Unit wrapped in a FontUnit, so 11 means 11 CSS pixels, not a
            // named size or points. The other font sizes on this form are built the same way.
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.Text = "Role : ";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpRole() {
            Anthem.DropDownList __ctrl;
            __ctrl = new Anthem.DropDownList();
            this.DrpRole = __ctrl;
            __ctrl.SkinID = "DrpStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "DrpRole";
            // This control has AutoCallBack but not AutoUpdateAfterCallBack, so items or a
            // selection changed on the server during a callback are not sent back unless the
            // control is refreshed some other way.
            __ctrl.AutoCallBack = true;
            // The 9-pixel font used on the dropdowns is smaller than the 11-pixel labels beside
            // them. Both values are set after the skin call, so they override the DrpStandard and
            // LblDetailTitle skins.
            __ctrl.Width = new System.Web.UI.WebControls.Unit(205, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblCategory() {
            System.Web.UI.WebControls.Label __ctrl;
            __ctrl = new System.Web.UI.WebControls.Label();
            this.LblCategory = __ctrl;
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCategory";
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.Text = "Categorie : ";
            __ctrl.Font.Bold = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpCategory() {
            Anthem.DropDownList __ctrl;
            __ctrl = new Anthem.DropDownList();
            // Built like DrpRole: it calls back when its selection changes, no change handler is
            // attached to it here, and it does not re-render itself after a callback.
            this.DrpCategory = __ctrl;
            __ctrl.SkinID = "DrpStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "DrpCategory";
            __ctrl.AutoCallBack = true;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(180, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnHaut() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            // Here the SkinID and the ID are the same string, but they are separate properties.
            // Changing one does not change the other, and the skin is chosen by SkinID alone.
            this.ImgBtnHaut = __ctrl;
            __ctrl.SkinID = "ImgBtnHaut";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnHaut";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnHaut_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnBas() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnBas = __ctrl;
            __ctrl.SkinID = "ImgBtnBas";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnBas";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnBas_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControllstQuestion() {
            Anthem.ListBox __ctrl;
            __ctrl = new Anthem.ListBox();
            // Set to 240 by 250 pixels, the same as lstAvailabelQuestion. It is placed in a table
            // cell whose height is also 240 pixels, so the list fills the cell's height.
            this.lstQuestion = __ctrl;
            __ctrl.SkinID = "LstStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "lstQuestion";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(240, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            // Reordering with the up and down buttons depends on this single selection; with
            // multiple selection, the handlers would see only the first selected index from
            // SelectedIndex.
            __ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Single;
            // Selecting a question calls back at once so the detail labels can be refilled.
            __ctrl.AutoCallBack = true;
            // ListControl raises SelectedIndexChanged only when the posted selection differs from
            // the one the list held before. Posting the same selection again does not run
            // lstQuestion_SelectedIndexChanged.
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.lstQuestion_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectDroite() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            // The two arrow buttons sit in a centred 20-pixel cell. Each has its own click handler
            // in the base class, ImgBtnSelectDroite_Click or ImgBtnSelectGauche_Click.
            this.ImgBtnSelectDroite = __ctrl;
            __ctrl.SkinID = "ImgBtnSelectDroite";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnSelectDroite";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectGauche() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnSelectGauche = __ctrl;
            __ctrl.SkinID = "ImgBtnSelectGauche";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnSelectGauche";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectGauche_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterQuestion() {
            AnthemExtensions.FilterTextBox __ctrl;
            __ctrl = new AnthemExtensions.FilterTextBox();
            // No SkinID is set, so ApplyStyleSheetSkin uses only the theme's default skin for
            // FilterTextBox, if one exists. The 110-pixel width set afterwards overrides that
            // skin.
            this.TxtFilterQuestion = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterQuestion";
            // No AutoCallBack is set on this box, so typing in it starts no request by itself. The
            // filter button's click is what leads to a server round trip.
            __ctrl.Width = new System.Web.UI.WebControls.Unit(110, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter = __ctrl;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // The 19-pixel height is set after the skin, so it overrides any height in the
            // ImgBtnFilter skin. Clicks run ImgBtnFilter_Click.
            __ctrl.ID = "ImgBtnFilter";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(19, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpProject() {
            Anthem.DropDownList __ctrl;
            __ctrl = new Anthem.DropDownList();
            // Unlike DrpRole and DrpCategory, this dropdown has a change handler attached.
            // DrpProject_SelectedIndexChanged runs on the callback raised by its AutoCallBack.
            this.DrpProject = __ctrl;
            __ctrl.SkinID = "DrpStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "DrpProject";
            __ctrl.AutoCallBack = true;
            // The 120-pixel width matches the 120-pixel table cell that the surrounding markup
            // gives this dropdown.
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpProject_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControllstAvailabelQuestion() {
            Anthem.ListBox __ctrl;
            __ctrl = new Anthem.ListBox();
            // Same size and skin as lstQuestion, but multi-select. SelectedIndex returns only the
            // lowest selected index, so reading every selected entry means walking Items and
            // checking Selected on each.
            this.lstAvailabelQuestion = __ctrl;
            __ctrl.SkinID = "LstStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "lstAvailabelQuestion";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(240, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(250, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            // AutoCallBack with Multiple selection means a callback fires on every change to the
            // selection, not only when the selection is finished.
            __ctrl.AutoCallBack = true;
            // lstAvailabelQuestion_SelectedIndexChanged runs on each of those callbacks. Like
            // lstQuestion, this list does not set AutoUpdateAfterCallBack, so item changes made on
            // the server are not re-rendered automatically.
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.lstAvailabelQuestion_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpVisibility() {
            Anthem.DropDownList __ctrl;
            __ctrl = new Anthem.DropDownList();
            // This dropdown re-renders after callbacks but has no AutoCallBack. Choosing a value
            // therefore starts no callback, and the choice reaches the server only with a request
            // started by another control.
            this.DrpVisibility = __ctrl;
            __ctrl.SkinID = "DrpStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "DrpVisibility";
            // Re-rendered after every callback, so a visibility value loaded for the selected
            // question is shown without a full postback.
            __ctrl.AutoUpdateAfterCallBack = true;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9, System.Web.UI.WebControls.UnitType.Pixel));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPDateInvisibility() {
            Privetec.Web.Controls.DatePicker __ctrl;
            __ctrl = new Privetec.Web.Controls.DatePicker();
            // The date picker is the only child of PnlDateInvisibility besides whitespace. It is
            // shown or hidden together with that panel, which starts hidden.
            this.DTPDateInvisibility = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "DTPDateInvisibility";
            // The calendar opens below the date field. The panel holding it is only 25 pixels
            // tall, so the calendar extends past the panel's box.
            __ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Bottom;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlDateInvisibility() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlDateInvisibility = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.Height = new System.Web.UI.WebControls.Unit(25, System.Web.UI.WebControls.UnitType.Pixel);
            // With Visible false, neither the panel's contents nor the date picker are rendered on
            // the first request. They appear only after server code sets Visible to true.
            __ctrl.Visible = false;
            __ctrl.ID = "PnlDateInvisibility";
            // AutoUpdateAfterCallBack is what lets the panel appear or disappear after a callback.
            // Without it, a visibility change made on the server would not reach the browser.
            __ctrl.AutoUpdateAfterCallBack = true;
            // Only whitespace literals surround the date picker, so the panel's visible content is
            // just that one control.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            Privetec.Web.Controls.DatePicker __ctrl1 = this.__BuildControlDTPDateInvisibility();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnQuestionVisibilitySave() {
            Anthem.ImageButton __ctrl;
            __ctrl = new Anthem.ImageButton();
            this.ImgBtnQuestionVisibilitySave = __ctrl;
            __ctrl.SkinID = "ImgBtn_mn_save";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnQuestionVisibilitySave";
            // Uses the same save skin as ImgBtnSave but is 17 pixels high, set after the skin so
            // it overrides the skin's height. Its click goes to
            // ImgBtnQuestionVisibilitySave_Click, not to ImgBtnSave_Click.
            __ctrl.Height = new System.Web.UI.WebControls.Unit(17, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnQuestionVisibilitySave_Click);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblRadDockingZone0() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            // An Anthem label with empty text and no AutoUpdateAfterCallBack. A caption assigned
            // during a callback is not shown unless the label is marked for update by other code.
            this.LblRadDockingZone0 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblRadDockingZone0";
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.Font.Bold = false;
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.Font.Underline = true;
            // Font names are given as an array because FontInfo.Names takes a list of fallback
            // family names. Here it holds a single entry.
            __ctrl.Font.Names = new string[] {
                    "verdana"};
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList __BuildControlRbtTitleVisibility() {
            Anthem.RadioButtonList __ctrl;
            __ctrl = new Anthem.RadioButtonList();
            // No items are added to this list here, unlike RbtReturnToLigne and RbtnViewDetail. It
            // has no choices until items are put into it before it renders.
            this.RbtTitleVisibility = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RbtTitleVisibility";
            __ctrl.ForeColor = System.Drawing.Color.White;
            // Flow layout with horizontal direction renders the buttons inline in spans rather
            // than in a table, so the whole list fits in one title-bar cell.
            __ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            __ctrl.Font.Bold = false;
            // A change calls back to RbtTitleVisibility_SelectedIndexChanged, but without
            // AutoUpdateAfterCallBack a list refilled on the server is not re-rendered.
            __ctrl.AutoCallBack = true;
            __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            __ctrl.Font.Names = new string[] {
                    "verdana"};
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtTitleVisibility_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList __BuildControlRbtOrientation() {
            Anthem.RadioButtonList __ctrl;
            __ctrl = new Anthem.RadioButtonList();
            // Of the four radio lists on this form, this is the only one that both calls back on
            // change and re-renders after every callback. A selection the server changes during a
            // callback is therefore shown at once.
            this.RbtOrientation = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RbtOrientation";
            __ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            __ctrl.Font.Bold = false;
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.AutoUpdateAfterCallBack = true;
            __ctrl.AutoCallBack = true;
            __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            __ctrl.Font.Names = new string[] {
                    "verdana"};
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtOrientation_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control3() {
            System.Web.UI.WebControls.ListItem __ctrl;
            __ctrl = new System.Web.UI.WebControls.ListItem();
            // Value and Text are the same digit, so the browser shows the choices "0" and "1".
            // Selected true makes "0" the starting choice, so SelectedValue reads "0" until the
            // user picks "1".
            __ctrl.Value = "0";
            __ctrl.Selected = true;
            __ctrl.Text = "0";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control4() {
            System.Web.UI.WebControls.ListItem __ctrl;
            __ctrl = new System.Web.UI.WebControls.ListItem();
            __ctrl.Value = "1";
            __ctrl.Text = "1";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.ListItemCollection __ctrl) {
            System.Web.UI.WebControls.ListItem __ctrl1 = this.__BuildControl__control3();
            __ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.ListItem __ctrl2 = this.__BuildControl__control4();
            __ctrl.Add(__ctrl2);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList __BuildControlRbtReturnToLigne() {
            Anthem.RadioButtonList __ctrl;
            __ctrl = new Anthem.RadioButtonList();
            this.RbtReturnToLigne = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RbtReturnToLigne";
            __ctrl.Font.Bold = false;
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.AutoCallBack = true;
            __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            __ctrl.Font.Names = new string[] {
                    "verdana"};
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            // Items are added before the handler is attached; adding items does not raise
            // SelectedIndexChanged, so the initial "0" selection raises no event.
            this.__BuildControl__control2(__ctrl.Items);
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtReturnToLigne_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Image __BuildControlImgCollapseExpand0() {
            Anthem.Image __ctrl;
            __ctrl = new Anthem.Image();
            // An Anthem image with no click handler attached here. It shares the ImgCollapseExpand
            // skin with ImgCollapseExpand1 and is 16 pixels high, placed in a 20-pixel-wide cell
            // at the end of the title bar.
            this.ImgCollapseExpand0 = __ctrl;
            __ctrl.SkinID = "ImgCollapseExpand";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgCollapseExpand0";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlRadDockableObject0() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlRadDockableObject0 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlRadDockableObject0";
            // The panel is 22 pixels high, while its table cells are 18 pixels high, which leaves
            // 4 pixels. Its 548-pixel width matches the docking zone that contains it.
            __ctrl.Height = new System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            // PnlRadDockableObject1 uses the same CSS class, so both title bars take their look
            // from one style rule. The white text set on the labels and radio lists is drawn on
            // whatever background that class gives.
            __ctrl.CssClass = "ExtendRadDockableObjectTitle";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(548, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // Opens a one-row table that the later literals continue and close. Any cell added or
            // removed must keep the td and tr tags in the literals balanced.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 548px\">\r\n            <tr>\r\n            <td style=\"height: 18px\" align=\"left\">\r\n            "));
            Anthem.Label __ctrl1 = this.__BuildControlLblRadDockingZone0();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height: 18px\">\r\n            "));
            Anthem.RadioButtonList __ctrl2 = this.__BuildControlRbtTitleVisibility();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n             <td style=\"height: 18px\">\r\n            "));
            Anthem.RadioButtonList __ctrl3 = this.__BuildControlRbtOrientation();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height: 18px\">\r\n            "));
            Anthem.RadioButtonList __ctrl4 = this.__BuildControlRbtReturnToLigne();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 18px\">\r\n            "));
            Anthem.Image __ctrl5 = this.__BuildControlImgCollapseExpand0();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            </tr>\r\n            </table>\r\n         "));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ASP.modules_projects_controls_questionlibrary_area_ascx __BuildControl__control6() {
            ASP.modules_projects_controls_questionlibrary_area_ascx __ctrl;
            // Area1 is created in code, so InitializeAsUserControl ties it to this page and runs
            // its own initialisation before it is added. The control is not stored in a field, so
            // code reaches it only by the ID Area1 inside the template's container.
            __ctrl = new ASP.modules_projects_controls_questionlibrary_area_ascx();
            __ctrl.InitializeAsUserControl(this.Page);
            __ctrl.ID = "Area1";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control5(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            ASP.modules_projects_controls_questionlibrary_area_ascx __ctrl1 = this.__BuildControl__control6();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("  \r\n            "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Telerik.WebControls.RadDockableObject __BuildControlRadDockableObject0() {
            Telerik.WebControls.RadDockableObject __ctrl;
            __ctrl = new Telerik.WebControls.RadDockableObject();
            this.RadDockableObject0 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // CompiledTemplateBuilder wraps __BuildControl__control5 as an ITemplate. The dockable
            // object decides when to instantiate it, so Area1 does not exist until that happens.
            __ctrl.ContentTemplate = new System.Web.UI.CompiledTemplateBuilder(this.__BuildControl__control5);
            __ctrl.ID = "RadDockableObject0";
            // 190 by 548 pixels, the same size as RadDockableObject1, so the two zones have
            // matching bodies.
            __ctrl.Height = new System.Web.UI.WebControls.Unit(190, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(548, System.Web.UI.WebControls.UnitType.Pixel);
            // None combined with Default, giving the default docking behaviour.
            __ctrl.DockingMode = ((Telerik.WebControls.RadDockingModeFlags)((Telerik.WebControls.RadDockingModeFlags.None | Telerik.WebControls.RadDockingModeFlags.Default)));
            // Limited to Regular zones, which matches the Type of both docking zones, so it can
            // only be docked into zones like them.
            __ctrl.AllowedDockingZoneTypes = Telerik.WebControls.RadDockingZoneTypeFlags.Regular;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Telerik.WebControls.RadDockingZone __BuildControlRadDockingZone0() {
            Telerik.WebControls.RadDockingZone __ctrl;
            __ctrl = new Telerik.WebControls.RadDockingZone();
            this.RadDockingZone0 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RadDockingZone0";
            __ctrl.Type = Telerik.WebControls.RadDockingZoneTypeFlags.Regular;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(548, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // Inside the zone, the title panel is added before the dockable object. The title
            // therefore renders above the content and is its sibling, not part of its template.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          "));
            Anthem.Panel __ctrl1 = this.__BuildControlPnlRadDockableObject0();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          "));
            Telerik.WebControls.RadDockableObject __ctrl2 = this.__BuildControlRadDockableObject0();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control8() {
            System.Web.UI.WebControls.ListItem __ctrl;
            __ctrl = new System.Web.UI.WebControls.ListItem();
            __ctrl.Selected = true;
            __ctrl.Value = "0";
            __ctrl.Text = "0";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control9() {
            System.Web.UI.WebControls.ListItem __ctrl;
            __ctrl = new System.Web.UI.WebControls.ListItem();
            __ctrl.Value = "1";
            __ctrl.Text = "1";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control7(System.Web.UI.WebControls.ListItemCollection __ctrl) {
            System.Web.UI.WebControls.ListItem __ctrl1 = this.__BuildControl__control8();
            __ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.ListItem __ctrl2 = this.__BuildControl__control9();
            __ctrl.Add(__ctrl2);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList __BuildControlRbtnViewDetail() {
            Anthem.RadioButtonList __ctrl;
            __ctrl = new Anthem.RadioButtonList();
            this.RbtnViewDetail = __ctrl;
            // Starts on "0", like RbtReturnToLigne, because __BuildControl__control7 adds the same
            // two items with the first selected. Changes run RbtnViewDetail_SelectedIndexChanged.
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RbtnViewDetail";
            __ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            __ctrl.ForeColor = System.Drawing.Color.White;
            __ctrl.Font.Names = new string[] {
                    "Verdana"};
            __ctrl.AutoCallBack = true;
            __ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            this.__BuildControl__control7(__ctrl.Items);
            __ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtnViewDetail_SelectedIndexChanged);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Image __BuildControlImgCollapseExpand1() {
            Anthem.Image __ctrl;
            __ctrl = new Anthem.Image();
            // The second collapse-expand image. Its skin and 16-pixel height are the same as
            // ImgCollapseExpand0, and it sits in this object's own title bar.
            this.ImgCollapseExpand1 = __ctrl;
            __ctrl.SkinID = "ImgCollapseExpand";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgCollapseExpand1";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(16, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlRadDockableObject1() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlRadDockableObject1 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlRadDockableObject1";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(22, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            __ctrl.CssClass = "ExtendRadDockableObjectTitle";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(548, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // Must run after SetStringResourcePointer in FrameworkInitialize, or there is no
            // resource to read from.
            __parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 271, true));
            Anthem.RadioButtonList __ctrl1 = this.__BuildControlRbtnViewDetail();
            __parser.AddParsedSubObject(__ctrl1);
            // The literals after the radio list close a td, a tr and a table that they do not open
            // themselves. The matching opening tags have to come from the resource span added
            // first for the markup to balance.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 18px\">\r\n            "));
            Anthem.Image __ctrl2 = this.__BuildControlImgCollapseExpand1();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            </tr>\r\n            </table>\r\n        "));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control12() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblProjectLabel";
            // Title labels start empty and only the data labels re-render after callbacks. Title
            // text set during a callback is not shown.
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control13() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            // Data labels take the LblDetailData skin, while their title partners take
            // LblDetailTitle, so each field's name and value can be styled apart.
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataProjectLabel";
            __ctrl.AutoUpdateAfterCallBack = true;
            // The data labels re-render after every callback, so values filled in for the selected
            // question appear without a postback.
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control14() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblQuestionCode";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        /// <summary>
        /// Data labels leave Text unset, while the title labels set it to an empty string. Both
        /// kinds render empty until something fills them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control15() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataQuestionCode";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control16() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblQuestionLabel";
            // Every title label here follows one pattern: the LblDetailTitle skin, an ID, and
            // empty text. A new field needs a title and data pair added in the same way, plus the
            // br literal after it.
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control17() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataQuestionLabel";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control18() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblResponseTypeLabel";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control19() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataResponseTypeLabel";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control20() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblQuestionDisposition";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control21() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataQuestionDisposition";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control22() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblQuestionNatureLabel";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control23() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataQuestionNatureLabel";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control24() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblQuestionRequest";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control25() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataQuestionRequest";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control26() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCreatedBy";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control27() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCreatedBy";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control28() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCreatedDate";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control29() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataCreatedDate";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control30() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblModifiedBy";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control31() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataModifiedBy";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control32() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailTitle";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblModifiedDate";
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control33() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.SkinID = "LblDetailData";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDataModifiedDate";
            __ctrl.AutoUpdateAfterCallBack = true;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControl__control11() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            __ctrl.TemplateControl = this;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID "PnlQuestionDeatil" is kept exactly as spelled, because lookups by ID must
            // use the same string.
            __ctrl.ID = "PnlQuestionDeatil";
            // Re-rendered after every callback, so label values and the panel's visibility are
            // sent together.
            __ctrl.AutoUpdateAfterCallBack = true;
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl1 = this.__BuildControl__control12();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            // The data label follows its title label with only whitespace between them, so each
            // pair renders as "title value" on one line.
            Anthem.Label __ctrl2 = this.__BuildControl__control13();
            __parser.AddParsedSubObject(__ctrl2);
            // Each title and data pair is followed by a br, so every field takes one line in fixed
            // order.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl3 = this.__BuildControl__control14();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl4 = this.__BuildControl__control15();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl5 = this.__BuildControl__control16();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl6 = this.__BuildControl__control17();
            __parser.AddParsedSubObject(__ctrl6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl7 = this.__BuildControl__control18();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl8 = this.__BuildControl__control19();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl9 = this.__BuildControl__control20();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl10 = this.__BuildControl__control21();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl11 = this.__BuildControl__control22();
            __parser.AddParsedSubObject(__ctrl11);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl12 = this.__BuildControl__control23();
            __parser.AddParsedSubObject(__ctrl12);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl13 = this.__BuildControl__control24();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl14 = this.__BuildControl__control25();
            __parser.AddParsedSubObject(__ctrl14);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl15 = this.__BuildControl__control26();
            __parser.AddParsedSubObject(__ctrl15);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl16 = this.__BuildControl__control27();
            __parser.AddParsedSubObject(__ctrl16);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl17 = this.__BuildControl__control28();
            __parser.AddParsedSubObject(__ctrl17);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl18 = this.__BuildControl__control29();
            __parser.AddParsedSubObject(__ctrl18);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl19 = this.__BuildControl__control30();
            __parser.AddParsedSubObject(__ctrl19);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl20 = this.__BuildControl__control31();
            __parser.AddParsedSubObject(__ctrl20);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            Anthem.Label __ctrl21 = this.__BuildControl__control32();
            __parser.AddParsedSubObject(__ctrl21);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl22 = this.__BuildControl__control33();
            __parser.AddParsedSubObject(__ctrl22);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n        "));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control35() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            // The skin ID "LstStandard" is also used by the list boxes, but skins are looked up by
            // control type together with SkinID. This Label gets the Label skin of that name, not
            // the ListBox one.
            __ctrl.SkinID = "LstStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LstDep";
            __ctrl.AutoUpdateAfterCallBack = true;
            __ctrl.Text = "";
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControl__control34() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            // Like PnlQuestionDeatil, this panel points its TemplateControl at this user control.
            __ctrl.TemplateControl = this;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlDep";
            // PnlDep starts hidden, while PnlQuestionDeatil does not set Visible. At first render
            // only the detail panel's content can show in this object's body.
            __ctrl.Visible = false;
            // Scrolls inside 175 pixels, so long dependency text stays within the 190-pixel
            // docking object.
            __ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            __ctrl.AutoUpdateAfterCallBack = true;
            __ctrl.Height = new System.Web.UI.WebControls.Unit(175, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl1 = this.__BuildControl__control35();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("          \r\n        "));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control10(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Panel __ctrl1 = this.__BuildControl__control11();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Panel __ctrl2 = this.__BuildControl__control34();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Telerik.WebControls.RadDockableObject __BuildControlRadDockableObject1() {
            Telerik.WebControls.RadDockableObject __ctrl;
            __ctrl = new Telerik.WebControls.RadDockableObject();
            this.RadDockableObject1 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ContentTemplate = new System.Web.UI.CompiledTemplateBuilder(this.__BuildControl__control10);
            __ctrl.ID = "RadDockableObject1";
            // The object starts collapsed, so its content area is folded until it is expanded.
            // ImgCollapseExpand1 sits in its title bar.
            __ctrl.Expanded = false;
            __ctrl.Height = new System.Web.UI.WebControls.Unit(190, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(548, System.Web.UI.WebControls.UnitType.Pixel);
            // Uses the same docking mode and allowed zone type as RadDockableObject0, so either
            // object can be moved between the two Regular zones on this form.
            __ctrl.DockingMode = ((Telerik.WebControls.RadDockingModeFlags)((Telerik.WebControls.RadDockingModeFlags.None | Telerik.WebControls.RadDockingModeFlags.Default)));
            // These client functions are called by name after dragging and dropping; they must
            // exist in the page script, or the drag raises a script error.
            __ctrl.OnClientDragEnd = "GetObjectInfo(this.id)";
            __ctrl.OnClientDrop = "SetObjectPos(this.id)";
            __ctrl.AllowedDockingZoneTypes = Telerik.WebControls.RadDockingZoneTypeFlags.Regular;
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Telerik.WebControls.RadDockingZone __BuildControlRadDockingZone1() {
            Telerik.WebControls.RadDockingZone __ctrl;
            __ctrl = new Telerik.WebControls.RadDockingZone();
            this.RadDockingZone1 = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "RadDockingZone1";
            // Set up the same as RadDockingZone0: Regular type and 548 pixels wide. The two zones
            // match, and each one accepts both dockable objects.
            __ctrl.Type = Telerik.WebControls.RadDockingZoneTypeFlags.Regular;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(548, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel __ctrl1 = this.__BuildControlPnlRadDockableObject1();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            // As in the first zone, the title panel precedes the dockable object, so the title bar
            // renders above the collapsed body.
            Telerik.WebControls.RadDockableObject __ctrl2 = this.__BuildControlRadDockableObject1();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlData() {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlData = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlData";
            // Fixed at 550 by 610 pixels. No ScrollBars value is set here, unlike PnlDep, so the
            // panel adds no scrolling of its own.
            __ctrl.Height = new System.Web.UI.WebControls.Unit(610, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(550, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The opening div is 70 pixels high with overflow auto, so the title row scrolls
            // within it and does not push the rest of the layout down.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n <div class=\"Contour_WorkSpace\" style=\"OVERFLOW: auto; WIDTH: 550px;HEIGHT: 70px\">\r\n <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 548px\">\r\n    <tr>\r\n        <td valign=\"middle\" align=\"left\" style=\"height: 20px;width:50px\">\r\n        "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblTitlePavier();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\" align=\"left\" style=\"height: 20px\">\r\n        "));
            Anthem.TextBox __ctrl2 = this.__BuildControlTxtTitlePavier();
            __parser.AddParsedSubObject(__ctrl2);
            // Closes the title table and opens a second 548-pixel table for role and category.
            // Using a separate table lets this row have its own column widths.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n</table>\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 548px\">\r\n    <tr>\r\n        <td valign=\"middle\" align=\"left\" style=\"height: 20px;width:50px\">\r\n        "));
            System.Web.UI.WebControls.Label __ctrl3 = this.__BuildControlLblRole();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\" align=\"left\" style=\"height: 20px;width:190px\">\r\n        "));
            Anthem.DropDownList __ctrl4 = this.__BuildControlDrpRole();
            __parser.AddParsedSubObject(__ctrl4);
            // The cell widths in this table are 50, 190, 85 and 190 pixels, 515 in all. The
            // remaining 33 of the 548 pixels are left to the browser's table layout.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\" align=\"left\" style=\"height: 20px;width:85px\">\r\n        "));
            System.Web.UI.WebControls.Label __ctrl5 = this.__BuildControlLblCategory();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\" align=\"left\" style=\"height: 20px;width:190px\">\r\n        "));
            Anthem.DropDownList __ctrl6 = this.__BuildControlDrpCategory();
            __parser.AddParsedSubObject(__ctrl6);
            // The markup between the category list and the up and down buttons is the resource
            // at offset 271 with length 370, which the site's blank resource does not hold; here
            // it closes the cell, row, table and div left open above. The four resource spans are
            // contiguous: 0+271=271, 271+370=641, 641+261=902, and 902+285 ends at 1187.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n</table>\r\n</div>\r\n"));
            // ImgBtnHaut and ImgBtnBas are added with no literal between them, so the two images
            // render next to each other with no whitespace.
            Anthem.ImageButton __ctrl7 = this.__BuildControlImgBtnHaut();
            __parser.AddParsedSubObject(__ctrl7);
            Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnBas();
            __parser.AddParsedSubObject(__ctrl8);
            // Closes the cell holding the two buttons and opens a new row whose bottom-aligned
            // cell is 240 pixels high, the same height as lstQuestion placed in it.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        </tr>\r\n         <tr>\r\n        <td valign=\"bottom\" align=\"right\" style=\"height:240px\">\r\n         "));
            Anthem.ListBox __ctrl9 = this.__BuildControllstQuestion();
            __parser.AddParsedSubObject(__ctrl9);
            // Closes the nested table around lstQuestion and opens a centred 20-pixel cell. The
            // two arrow buttons go into that cell.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        </tr>\r\n        </table>\r\n        </td>\r\n        <td  align=\"center\" style=\"width:20px\">        \r\n        "));
            Anthem.ImageButton __ctrl10 = this.__BuildControlImgBtnSelectDroite();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.ImageButton __ctrl11 = this.__BuildControlImgBtnSelectGauche();
            __parser.AddParsedSubObject(__ctrl11);
            // The resource span at offset 641 with length 261 lies between the arrow buttons and
            // the filter box; its tags must match the literal that follows.
            __parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(641, 261, true));
            AnthemExtensions.FilterTextBox __ctrl12 = this.__BuildControlTxtFilterQuestion();
            __parser.AddParsedSubObject(__ctrl12);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width:20px\" align=\"left\">\r\n        "));
            Anthem.ImageButton __ctrl13 = this.__BuildControlImgBtnFilter();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width:120px\">\r\n        "));
            Anthem.DropDownList __ctrl14 = this.__BuildControlDrpProject();
            __parser.AddParsedSubObject(__ctrl14);
            // Closes the filter row's tables and opens a bottom-aligned, 240-pixel-high cell for
            // lstAvailabelQuestion, the same height as that list.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        </tr>\r\n        </table>\r\n        </td>\r\n        </tr>\r\n          <tr>\r\n          <td valign=\"bottom\" align=\"left\" style=\"height:240px\"> \r\n          "));
            Anthem.ListBox __ctrl15 = this.__BuildControllstAvailabelQuestion();
            __parser.AddParsedSubObject(__ctrl15);
            // The resource span at offset 902 with length 285 lies between the available list and
            // the visibility dropdown.
            __parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(902, 285, true));
            Anthem.DropDownList __ctrl16 = this.__BuildControlDrpVisibility();
            __parser.AddParsedSubObject(__ctrl16);
            // The date panel's cell is 25 pixels high, equal to PnlDateInvisibility's own height,
            // so the row keeps the same height whether the panel is shown or not.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"height:25px\" valign=\"top\">   \r\n                    "));
            Anthem.Panel __ctrl17 = this.__BuildControlPnlDateInvisibility();
            __parser.AddParsedSubObject(__ctrl17);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"height:25px\" valign=\"middle\">  \r\n                   "));
            Anthem.ImageButton __ctrl18 = this.__BuildControlImgBtnQuestionVisibilitySave();
            __parser.AddParsedSubObject(__ctrl18);
            // Closes the visibility row and the table that holds the lists. Everything added after
            // this point renders below the editing area.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n        </tr>\r\n        </table>\r\n"));
            // The docking zones are appended after the editing table closes, so they render below
            // the two lists inside PnlData.
            Telerik.WebControls.RadDockingZone __ctrl19 = this.__BuildControlRadDockingZone0();
            __parser.AddParsedSubObject(__ctrl19);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Telerik.WebControls.RadDockingZone __ctrl20 = this.__BuildControlRadDockingZone1();
            __parser.AddParsedSubObject(__ctrl20);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel __ctrl;
            __ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = __ctrl;
            // The SkinID and the ID are both "PnlDetail", but they are separate properties. The
            // 550-pixel width, set after the skin, matches the panels above.
            __ctrl.SkinID = "PnlDetail";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlDetail";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(550, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // When built, PnlDetail contains nothing but this line-break literal.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return __ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(ASP.modules_projects_controls_questionnaires_areaedit_ascx __ctrl) {
            // Builds the menu panel with its buttons and docking manager before the data panel.
            // The three panels are appended in the order menu, data, detail, which is also the
            // order they render.
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPnlMenu();
            // The accessor is this user control, so each panel and literal goes straight into its
            // Controls collection.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnlData();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetail();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base class's FrameworkInitialize runs first, ahead of any resource or control
            // setup done by this class.
            base.FrameworkInitialize();
            // Passing offset 0 makes each CreateResourceBasedLiteralControl offset count from the
            // start of the shared resource. For example, offset 641 with size 261 takes the span
            // that begins 641 into it.
            this.SetStringResourcePointer(ASP.modules_projects_controls_questionnaires_areaedit_ascx.__stringResource, 0);
            // The tree is built last, after the resource pointer is set. This is the step that
            // creates every control and fills every base-class field, so those fields are null
            // before it runs.
            this.__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
