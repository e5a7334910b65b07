/*
 * Builds the control tree of a user control that edits an establishment's record: its name, type,
 * sector, notes, address and contact data. It also holds two extra entry panels.
 * FrameworkInitialize calls the tree builder, which builds three top-level panels in turn. Each
 * panel builder calls the builders of its children and appends them, with literal HTML between
 * them, to its Controls collection, so the finished tree is in render order. Each builder assigns
 * an inherited field, sets the skin ID, applies the style sheet skin, then sets the ID and
 * explicit properties, so explicit values win over the skin. Only the first panel starts visible.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.Routing;
    using Anthem;
    using AnthemExtensions;
    using skmMenu;
    
    
    /// <summary>
    /// Derives from the code-behind class and declares no control fields of its own. Every field it
    /// assigns, such as ImgBtnDebut or TxtCorporateName, is inherited, and so is every Click or
    /// SelectedIndexChanged handler it wires. A member removed or renamed in the base class
    /// therefore stops this class from compiling.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_medicalstructedit_ascx : Modules.Projects.Controls.Modules_Projects_Controls_MedicalStructEdit {
        
        /// <summary>
        /// Static, so one flag serves every instance in the application domain. It goes from false
        /// to true once and is never reset, after which constructors skip the resource read.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds whatever ReadStringResource returned to the first constructor. FrameworkInitialize
        /// hands this same object to SetStringResourcePointer on every instance, so all instances
        /// share it rather than reading it again.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// Runs for every new instance, before FrameworkInitialize builds the tree. Apart from the
        /// one-time resource read, its only per-instance work is recording the control's
        /// app-relative path.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_medicalstructedit_ascx() {
            // Relative URLs that this control resolves are based on this path, so they resolve
            // against the Modules/Projects/Controls folder. The value has to follow the markup
            // file if it moves.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/MedicalStructEdit.ascx";
            // The string resource is read only once, by the first instance, and then shared
            // through the static field by every later instance of this control.
            if ((ASP.modules_projects_controls_medicalstructedit_ascx.@__initialized == false)) {
                ASP.modules_projects_controls_medicalstructedit_ascx.@__stringResource = this.ReadStringResource();
                // The flag is set only after ReadStringResource returns. If that call throws, the
                // flag stays false and the next constructed instance tries the read again instead
                // of leaving a null resource marked as loaded.
                ASP.modules_projects_controls_medicalstructedit_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the first of the six navigation buttons in PnlMenu. Like every builder here, it
        /// returns the control without a parent. The panel builder that calls it attaches it, so
        /// the button joins the tree only after its ID, skin and handler are all in place.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            // The field is assigned before any other setup, so the code-behind can reach this
            // button through its field once the tree is built.
            this.ImgBtnDebut = @__ctrl;
            // The skin name must match an entry in the page theme exactly, including accented
            // characters and letter case.
            @__ctrl.SkinID = "ImgBtnDebut";
            // The skin is applied before the ID and the explicit properties are set. Any value
            // assigned after this line, such as width or text, overrides what the skin supplies.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID is what FindControl and a validator's ControlToValidate look up. A user
            // control is a naming container, so the ID only has to be unique within this control,
            // and the rendered client ID carries this control's own ID as a prefix.
            @__ctrl.ID = "ImgBtnDebut";
            // Click handlers live in the base class. Renaming a handler there without changing
            // this wiring breaks the build of the control.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            // CausesValidation is left at its default of true, so a click runs Page.Validate for
            // the default group, which includes the corporate name check. The Click event is still
            // raised when validation fails, so Page.IsValid is how the handler learns whether
            // required fields were filled.
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the second navigation button with the same steps as the first. The handler is
        /// bound through a delegate to ImgBtnPrevPage_Click. A base method that is missing or has
        /// the wrong signature fails when this class compiles, not when the button is clicked.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrevPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // This skin name differs from the control ID. Both values must stay as written for the
            // theme lookup and the code-behind to work.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the third navigation button, whose ID, field, skin and handler all contain an
        /// accented character. An image button posts its click as two form fields, named after its
        /// unique ID with .x and .y suffixes. The page maps those names back to this button, so the
        /// accented ID is what the click is matched against.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            // The handler receives ImageClickEventArgs, whose X and Y carry the pixel position of
            // the click on the image, read from those two posted fields.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fourth navigation button, built and wired like the others. It appears fourth in the
        /// strip only because PnlMenu's builder calls the builders in that order and appends each
        /// result at once.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSuiv() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNextPage() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            // The mixed capitals in this skin name are significant. The theme entry has to use the
            // same spelling.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // Only the ID takes part in postback routing and lookup. The SkinID is not rendered
            // into the page, so changing the theme entry alters the button's look but not how its
            // click reaches ImgBtnNextPage_Click.
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last of the six navigation buttons. PnlMenu follows it with a wider literal of spaces
        /// before the edit group begins.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFin() {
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
        /// First button of the edit group. No button in this control sets a ValidationGroup, so a
        /// click on New validates the default group too. With TxtCorporateName empty, Val2 fails
        /// here just as it does for Save.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNew() {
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
        /// Save relies on the same server-side check. A name of only spaces, for example three
        /// blanks, also fails, because RequiredFieldValidator trims the posted value before
        /// comparing it with its InitialValue, which is empty here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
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
        /// Cancel also keeps CausesValidation at true. Cancelling with an empty name therefore
        /// leaves Page.IsValid false, while ImgBtnCancel_Click still runs.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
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
        /// Builds the button strip of the establishment editor. It calls the nine button builders
        /// one after another and appends each button, with whitespace literals between them, to the
        /// panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // The menu strip is 20 pixels high and 320 pixels wide, the same width as the editor
            // and detail panels, so the buttons line up above the form.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            // The cast exposes AddParsedSubObject, which for a Panel appends the object to its
            // Controls collection. The order of the calls below is therefore the order in which
            // the buttons render, and moving a call moves its button.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Image buttons render inline, and HTML shows this line break and indentation as one
            // space. Each literal therefore leaves a single space between neighbouring icons.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl5;
            @__ctrl5 = this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl6);
            // The non-breaking spaces separate the six navigation buttons from the new, save and
            // cancel group.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        &nbsp; &nbsp; &nbsp;\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl7;
            @__ctrl7 = this.@__BuildControlImgBtnNew();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl8;
            @__ctrl8 = this.@__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl9;
            @__ctrl9 = this.@__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption for the name field. The text CorporateName is assigned after the skin is
        /// applied, so it renders as written unless the code-behind replaces it. Bold is forced
        /// here rather than left to the LblStandard skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCorporateName() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCorporateName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCorporateName";
            @__ctrl.Text = "CorporateName";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Name field of the record, and the only input in the establishment panel that a validator
        /// watches.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtCorporateName() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtCorporateName = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCorporateName";
            // MaxLength only sets the browser input limit to 100 characters. The server receives
            // whatever is posted.
            @__ctrl.MaxLength = 100;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            // At 280 pixels the box fits inside the 300 pixel table cell around it, leaving 20
            // pixels for the red asterisk that follows. The inline style set just before and this
            // width both end up on the rendered input.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Required check for the name. It sets no SkinID, so ApplyStyleSheetSkin can only apply a
        /// default RequiredFieldValidator skin, if the theme defines one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlVal2() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.Val2 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Val2";
            // ControlToValidate is resolved by ID string at run time. Renaming TxtCorporateName
            // without updating this value makes validation throw when it runs.
            @__ctrl.ControlToValidate = "TxtCorporateName";
            // With client script off, an empty corporate name is detected only on the server,
            // after a full postback.
            @__ctrl.EnableClientScript = false;
            // Neither Text nor ErrorMessage is set, so a failing Val2 shows no message of its own.
            // The asterisk beside the box is plain markup and shows whether or not the field is
            // filled.
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption above the type list. Its text is Area, which differs from the ID, and it renders
        /// as written unless the code-behind changes it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblStructType() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblStructType = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStructType";
            @__ctrl.Text = "Area";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Type list of the record. It is built with no items, so every choice it offers is added
        /// by other code. On a postback the selection comes back from view state and the posted
        /// value.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpStructType() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpStructType = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpStructType";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            // Every change of selection posts the form back and raises
            // DrpStructType_SelectedIndexChanged on the server.
            @__ctrl.AutoPostBack = true;
            // A DropDownList leaves CausesValidation false by default, so this automatic postback
            // runs no validators. An empty corporate name does not stop the SelectedIndexChanged
            // handler, and Page.IsValid is not evaluated for it.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpStructType_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Its text equals its own ID, LblGeographicalSector. The page shows that literal string
        /// unless the code-behind sets another caption.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblGeographicalSector() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblGeographicalSector = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblGeographicalSector";
            @__ctrl.Text = "LblGeographicalSector";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Sector list, 180 pixels wide like the type list, and also built with no items.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpGeographicalSector() {
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpGeographicalSector = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpGeographicalSector";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            // Like the type list, a change of sector posts back right away and runs its handler
            // before any save.
            @__ctrl.AutoPostBack = true;
            // SelectedIndexChanged is raised on the postback only when the posted value differs
            // from the selection saved in view state, so a postback that leaves the choice
            // unchanged runs no handler.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpGeographicalSector_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption for the confidential note. Unlike the captions before it, it never sets
        /// Font.Bold, so its weight comes only from the LblStandard skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblConfidentInfo() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblConfidentInfo = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfidentInfo";
            @__ctrl.Text = "ConfidentInfo";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtConfidentInfo() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtConfidentInfo = @__ctrl;
            // This box and the phone box use the filter skin, while their neighbours use the
            // standard skin. Restyling one group leaves the other unchanged.
            @__ctrl.SkinID = "TxtStandardFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtConfidentInfo";
            // Single-line mode renders the 250 limit as the input's maxlength. At 180 pixels the
            // box matches the two lists above it and is narrower than the 300 pixel comment and
            // address boxes.
            @__ctrl.MaxLength = 250;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblComment() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            // This caption starts empty, so the comment box shows no label unless the code-behind
            // sets one.
            @__ctrl.Text = "";
            // Setting Bold to false explicitly overrides a bold weight that LblStandard might
            // supply, since this assignment comes after the skin is applied.
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            // The comment textbox takes the drop-down skin. Its width and height are set right
            // after, so they override any size in that skin.
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            // TextMode stays single-line here, so the browser does apply this 250 character limit.
            // The address box further down uses the same number, but it is dropped there.
            @__ctrl.MaxLength = 250;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Address caption. The field and ID keep the spelling Adress, which must match the
        /// inherited field for the assignment above to compile.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblAdress() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblAdress = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAdress";
            @__ctrl.Text = "Adresse";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtAdress() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtAdress = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtAdress";
            @__ctrl.MaxLength = 250;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(40D, System.Web.UI.WebControls.UnitType.Pixel);
            // In multi-line mode the control renders as a textarea, which has no maxlength
            // attribute in HTML 4. The 250 set above is therefore not applied by the browser.
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            // These assignments may come in any order among themselves. What matters is that all
            // of them follow ApplyStyleSheetSkin, so the 300 by 40 pixel size overrides any size
            // in the TxtStandard skin.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Unlike the captions in the first table, no line break follows this one in the markup.
        /// The caption and its box sit in the same cell separated only by whitespace, and share a
        /// line when the 300 pixel cell has room.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCountry() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCountry = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCountry";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Country";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Country is free text with no list and no validator. Any string is accepted, including an
        /// empty one, and the browser only stops typing at 250 characters.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtCountry() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtCountry = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCountry";
            @__ctrl.MaxLength = 250;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same layout as the country caption, with its text fixed in code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblGovernorship() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblGovernorship = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblGovernorship";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Governorship";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Optional like the other address parts. No contact or address box in this panel has a
        /// validator, so the name is its only required field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtGovernorship() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtGovernorship = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtGovernorship";
            @__ctrl.MaxLength = 250;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// City caption, sized and laid out like the country and governorship captions above it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCity() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCity = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCity";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Ville";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Another optional free-text field with the same 250 character browser cap and 200 pixel
        /// width as country and governorship.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtCity() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtCity = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCity";
            @__ctrl.MaxLength = 250;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// The caption is a plain string assigned in code rather than looked up in resources, so it
        /// reads the same whatever the user's culture.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblPostalCode() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblPostalCode = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPostalCode";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Code postale";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// A TextBox value is always a string, so a postal code keeps leading zeros and any letters
        /// exactly as typed. Its 50 character cap matches the phone and fax boxes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtPostalCode() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtPostalCode = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPostalCode";
            @__ctrl.MaxLength = 50;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// The only contact caption that leaves Font.Bold unset, so its weight follows the
        /// LblStandard skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblPhone() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblPhone = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPhone";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Phone";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtPhone() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtPhone = @__ctrl;
            @__ctrl.SkinID = "TxtStandardFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPhone";
            // Unlike the neighbouring boxes, no SetAttribute call follows, so this box renders
            // without the inline position: static style. Only the filter skin and the 200 pixel
            // width shape it.
            @__ctrl.MaxLength = 50;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblFax() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblFax = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFax";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Fax";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Fax uses the standard skin and the same 50 character cap as phone and postal code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtFax() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtFax = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFax";
            @__ctrl.MaxLength = 50;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblEmail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEmail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEmail";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            // The email caption starts empty, unlike the other contact captions, which have fixed
            // text.
            @__ctrl.Text = "";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// No validator checks the address format. A value such as abc passes through to the server
        /// exactly as typed.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtEmail() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtEmail = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEmail";
            @__ctrl.MaxLength = 250;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last caption of the contact block. Its text, Web site, is fixed here and not bold.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblWebSite() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblWebSite = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblWebSite";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "Web site";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Like the email box, the web site is taken as free text with no format check, up to 250
        /// characters in the browser.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtWebSite() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtWebSite = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtWebSite";
            @__ctrl.MaxLength = 250;
            ((System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the form body as two HTML tables of label and input pairs. Each control is made
        /// by its own builder, and the literals between them supply the table markup.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlMedicalStruct() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlMedicalStruct = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMedicalStruct";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // Setting Visible to true does not force rendering. If the code-behind hides
            // PnlNewMedicalStruct, this panel and every field in it report Visible false, because
            // a control is invisible whenever any parent is.
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            // Content is added in the order it should appear: opening table markup, then each
            // label, field and validator, then closing markup.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The first table is 300 pixels wide and holds the name, type, sector, confidential
            // note and comment rows. The declared height of 102 acts as a minimum, which the rows
            // exceed.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" height=\"102\" width=\"300" +
                        "\">\r\n            <tr>\r\n                <td style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblCorporateName();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl2;
            @__ctrl2 = this.@__BuildControlTxtCorporateName();
            @__parser.AddParsedSubObject(@__ctrl2);
            // The red asterisk span stays open across the validator, so the validator output
            // renders inside the red span.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt;\r\n                            color: red\">*"));
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl3;
            @__ctrl3 = this.@__BuildControlVal2();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the red span and the name row, then opens the row that holds the type caption
            // and list.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</span></td>\r\n            </tr>\r\n            <tr>\r\n                <td colspan=\"2\" " +
                        "style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl4;
            @__ctrl4 = this.@__BuildControlLblStructType();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.DropDownList @__ctrl5;
            @__ctrl5 = this.@__BuildControlDrpStructType();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style" +
                        "=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl6;
            @__ctrl6 = this.@__BuildControlLblGeographicalSector();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.DropDownList @__ctrl7;
            @__ctrl7 = this.@__BuildControlDrpGeographicalSector();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td colspan" +
                        "=\"2\" style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControlLblConfidentInfo();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl9;
            @__ctrl9 = this.@__BuildControlTxtConfidentInfo();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td colspan=\"2\" style=\"" +
                        "width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControlLblComment();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl11;
            @__ctrl11 = this.@__BuildControlTxtComment();
            @__parser.AddParsedSubObject(@__ctrl11);
            // Ends the first table and opens a second one, also 300 pixels wide, for the address
            // and contact rows.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n                </td>\r\n            </tr>\r\n        </table>\r\n        <table" +
                        " width=\"300px\">\r\n            <tr>\r\n                <td style=\"width: 300px;" +
                        "\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl12;
            @__ctrl12 = this.@__BuildControlLblAdress();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl13;
            @__ctrl13 = this.@__BuildControlTxtAdress();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">\r\n  " +
                        "                  "));
            System.Web.UI.WebControls.Label @__ctrl14;
            @__ctrl14 = this.@__BuildControlLblCountry();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl15;
            @__ctrl15 = this.@__BuildControlTxtCountry();
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">\r" +
                        "\n                    "));
            System.Web.UI.WebControls.Label @__ctrl16;
            @__ctrl16 = this.@__BuildControlLblGovernorship();
            @__parser.AddParsedSubObject(@__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl17;
            @__ctrl17 = this.@__BuildControlTxtGovernorship();
            @__parser.AddParsedSubObject(@__ctrl17);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">" +
                        "\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl18;
            @__ctrl18 = this.@__BuildControlLblCity();
            @__parser.AddParsedSubObject(@__ctrl18);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl19;
            @__ctrl19 = this.@__BuildControlTxtCity();
            @__parser.AddParsedSubObject(@__ctrl19);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">\r" +
                        "\n                    "));
            System.Web.UI.WebControls.Label @__ctrl20;
            @__ctrl20 = this.@__BuildControlLblPostalCode();
            @__parser.AddParsedSubObject(@__ctrl20);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl21;
            @__ctrl21 = this.@__BuildControlTxtPostalCode();
            @__parser.AddParsedSubObject(@__ctrl21);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px; hei" +
                        "ght: 19px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl22;
            @__ctrl22 = this.@__BuildControlLblPhone();
            @__parser.AddParsedSubObject(@__ctrl22);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl23;
            @__ctrl23 = this.@__BuildControlTxtPhone();
            @__parser.AddParsedSubObject(@__ctrl23);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\"" +
                        ">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl24;
            @__ctrl24 = this.@__BuildControlLblFax();
            @__parser.AddParsedSubObject(@__ctrl24);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl25;
            @__ctrl25 = this.@__BuildControlTxtFax();
            @__parser.AddParsedSubObject(@__ctrl25);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">\r" +
                        "\n                    "));
            System.Web.UI.WebControls.Label @__ctrl26;
            @__ctrl26 = this.@__BuildControlLblEmail();
            @__parser.AddParsedSubObject(@__ctrl26);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl27;
            @__ctrl27 = this.@__BuildControlTxtEmail();
            @__parser.AddParsedSubObject(@__ctrl27);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px\">" +
                        "\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl28;
            @__ctrl28 = this.@__BuildControlLblWebSite();
            @__parser.AddParsedSubObject(@__ctrl28);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl29;
            @__ctrl29 = this.@__BuildControlTxtWebSite();
            @__parser.AddParsedSubObject(@__ctrl29);
            // Closes the web site row and the second table. Every label and input of the form is
            // now a child of this panel, in the same order as on screen.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            // Messages written to LblDetail show in red inside the scrollable detail panel below
            // the editor.
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            // Label writes its Text into the page as raw HTML, so markup inside a message is
            // rendered rather than shown as characters. Any text the code-behind puts here is
            // emitted that way.
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Message area of the establishment editor, holding only LblDetail. No height is set here,
        /// so the panel grows with its message unless the PnlDetail skin fixes one.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // Auto scroll bars keep long messages inside the 320 pixel width instead of widening
            // the layout.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Outer panel of the establishment editor. It stacks the button strip, the form body and
        /// the message panel, in that order. It sets no SkinID, so only a default Panel skin from
        /// the theme can apply.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewMedicalStruct() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNewMedicalStruct = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewMedicalStruct";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // This is the only top-level panel visible at start. While it stays shown, Val2 takes
            // part in every default-group validation, including clicks on the save buttons of the
            // other two panels.
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlMedicalStruct();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Save button of the reference panel. With no ValidationGroup set anywhere, its click
        /// checks every visible validator on the page: RequiredFieldValidator3 here, and Val2 as
        /// well while the establishment panel is still shown.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnReferencielSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnReferencielSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Cancel for the reference panel. A hidden control renders no HTML, so this button cannot
        /// be clicked while PnlNewReferenciel is hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnReferencielCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnReferencielCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Two-button strip of the reference panel, with the same 20 by 320 pixel size, left
        /// alignment and PnlMenu skin as the establishment strip.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlReferencielMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlReferencielMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlReferencielMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControlImgBtnReferencielSave();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnReferencielCancel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Heading line of the reference panel. It is not bold, and the text Title shows unless the
        /// code-behind sets another.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTitle() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Title";
            return @__ctrl;
        }
        
        /// <summary>
        /// Bold caption for the single input of the reference panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblLabel() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Label";
            return @__ctrl;
        }
        
        /// <summary>
        /// Single-line, so the 250 limit reaches the browser as maxlength. At 260 pixels the box
        /// fits in the 297 pixel cell with room for the red asterisk after it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtLabel() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.MaxLength = 250;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRequiredFieldValidator3() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            // This points at TxtLabel by string, so it has to change if that textbox is renamed.
            @__ctrl.ControlToValidate = "TxtLabel";
            // Server-only like Val2. All four required-field validators in this control turn
            // client script off, so none of them stops a form from posting.
            @__ctrl.EnableClientScript = false;
            // With an empty message, a failing check shows no text beyond the red asterisk already
            // in the markup.
            @__ctrl.ErrorMessage = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of the reference panel: a single-column table with a title row and a row for
        /// TxtLabel with its asterisk and validator. It sets no SkinID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            // This inner panel is 475 pixels tall, taller than the 450 pixel outer reference
            // panel. Its width is 317 pixels, against 316 for the outer one.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(475D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(317D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: sta" +
                        "tic; height: 102px\">\r\n            <tr>\r\n                <td style=\"width: 297px;\" val" +
                        "ign=\"top\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblTitle();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=" +
                        "\"width: 297px;\" valign=\"top\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl2;
            @__ctrl2 = this.@__BuildControlLblLabel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl3;
            @__ctrl3 = this.@__BuildControlTxtLabel();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Here the red asterisk span closes before the validator, so unlike the name field,
            // this validator's output is not inside red markup.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span\r\n                        style=\"font-size: 12pt; color: red\">*</span>\r\n              " +
                        "      "));
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl4;
            @__ctrl4 = this.@__BuildControlRequiredFieldValidator3();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetailReferenciel() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetailReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailReferenciel";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            // The font size is fixed at 11 pixels here rather than coming from a skin, since this
            // label sets no skin ID.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            // Visible is true here, yet nothing renders while PnlNewReferenciel is hidden. The
            // label's Text is never set in this class, so it starts empty.
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Message area of the reference panel, with the same PnlDetail skin and automatic scroll
        /// bars as the editor's message panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetailReferenciel() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetailReferenciel = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailReferenciel";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            // At 316 pixels it matches the outer reference panel. The other two message panels are
            // 320 pixels wide.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(316D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDetailReferenciel();
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewReferenciel() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNewReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewReferenciel";
            // While this panel is hidden, RequiredFieldValidator3 reports valid. A validator skips
            // its check when its own Visible, or any parent's, is false, so an empty TxtLabel
            // cannot make Page.IsValid false.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // The reference entry panel starts hidden and renders nothing until the code-behind
            // shows it.
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(316D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlReferencielMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnl();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlDetailReferenciel();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSaveGeographicalStruct() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSaveGeographicalStruct = @__ctrl;
            // The save and cancel buttons of all three panels reuse the same two skins, so a theme
            // change affects every panel at once.
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSaveGeographicalStruct";
            // Like the other save buttons, it validates every visible validator on the page. When
            // this panel is shown, RfvCode and RfvLabel fail for empty or blank-only boxes.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSaveGeographicalStruct_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancelGeographicalStruct() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancelGeographicalStruct = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancelGeographicalStruct";
            // The handler name is spelled differently from the button ID. Both must keep their
            // current spelling to match the base class member.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCanceGeographicalStruct_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Two-button strip of the geographic structure panel, with the same size, alignment and
        /// PnlMenu skin as the other two strips.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControlImgBtnSaveGeographicalStruct();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnCancelGeographicalStruct();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblCode() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblCode = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCode";
            @__ctrl.Font.Bold = true;
            // The code, label and external code captions start empty and show text only if the
            // code-behind fills them.
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtCode() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtCode = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCode";
            // The code and both external codes (TxtIMS, TxtETMS) share the same 20 character input
            // limit.
            @__ctrl.MaxLength = 20;
            // 100 pixels wide for a code capped at 20 characters in the browser.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRfvCode() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RfvCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvCode";
            // The code field is validated only on the server, because client script is disabled.
            @__ctrl.ControlToValidate = "TxtCode";
            @__ctrl.EnableClientScript = false;
            // No message text is set, so the red asterisk in Pnl1's markup is the only sign that
            // the code is required.
            return @__ctrl;
        }
        
        /// <summary>
        /// The trailing 1 keeps this ID distinct from LblLabel in the reference panel. Panels are
        /// not naming containers, so all three panels share this user control's naming scope, and
        /// two controls with one ID there cause an error on lookup.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblLabel1() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblLabel1 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel1";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Multi-line label field of the geographic structure panel. Its ID likewise differs from
        /// TxtLabel by the trailing 1 so that each validator can find its own target.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtLabel1() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtLabel1 = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel1";
            @__ctrl.MaxLength = 100;
            // As with the address box, multi-line mode renders a textarea, so the 100 character
            // limit is not passed to the browser.
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            // A 30 by 200 pixel textarea, smaller than the address box in the first panel.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(30D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlRfvLabel() {
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.RfvLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RfvLabel";
            // This targets TxtLabel1, the multi-line label of the geographic structure panel, not
            // TxtLabel in the reference panel.
            @__ctrl.ControlToValidate = "TxtLabel1";
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblIMS() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblIMS = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIMS";
            // Neither TxtIMS nor TxtETMS has a validator or an asterisk, so both external codes
            // may be left empty.
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtIMS() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtIMS = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtIMS";
            @__ctrl.MaxLength = 20;
            // Same 100 pixel width as TxtCode, the other 20 character box in this table.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblETMS() {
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
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtETMS() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtETMS = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtETMS";
            @__ctrl.MaxLength = 20;
            // Last input of Pnl1, built exactly like TxtIMS apart from its ID and field.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Body of the geographic structure panel: a four-row table holding the code, the label and
        /// the two external codes. The first two rows end with a red asterisk, their validator and
        /// a non-breaking space.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl1() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // This panel is 300 pixels wide, matching its table, which leaves 20 pixels of the 320
            // pixel outer panel unused.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table's CSS height of 40 pixels acts as a minimum, which the four rows exceed.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 300px; h" +
                        "eight: 40px\">\r\n            <tr>\r\n                <td style=\"width: 300px\">\r\n      " +
                        "              "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblCode();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl2;
            @__ctrl2 = this.@__BuildControlTxtCode();
            @__parser.AddParsedSubObject(@__ctrl2);
            // The asterisk is a separate closed span placed before RfvCode, so the validator does
            // not sit inside it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl3;
            @__ctrl3 = this.@__BuildControlRfvCode();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td styl" +
                        "e=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl4;
            @__ctrl4 = this.@__BuildControlLblLabel1();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl5;
            @__ctrl5 = this.@__BuildControlTxtLabel1();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl6;
            @__ctrl6 = this.@__BuildControlRfvLabel();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td styl" +
                        "e=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl7;
            @__ctrl7 = this.@__BuildControlLblIMS();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl8;
            @__ctrl8 = this.@__BuildControlTxtIMS();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td styl" +
                        "e=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControlLblETMS();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl10;
            @__ctrl10 = this.@__BuildControlTxtETMS();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetailGeographicalStruct() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetailGeographicalStruct = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailGeographicalStruct";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            // Like the reference detail label, this label has no skin, so its font and colour come
            // only from these lines.
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            // Same 270 pixel width as the other two message labels, LblDetail and
            // LblDetailReferenciel.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Message area of the geographic structure panel, skinned, scrolled and sized like
        /// PnlDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetailGeographicalStruct() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetailGeographicalStruct = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailGeographicalStruct";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDetailGeographicalStruct();
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNewGeographicalStruct() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNewGeographicalStruct = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewGeographicalStruct";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);
            // Hidden until "NEW" is picked in the sector list, like the referenciel panel, so its
            // required fields do not block the save of the structure.
            @__ctrl.Visible = false;
            // Same 320 pixel width as the establishment editor. It holds the edit strip, the Pnl1
            // table and the message panel, in that order.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPanelEditMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnl1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlDetailGeographicalStruct();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Receives the control being built, which FrameworkInitialize always passes as this
        /// instance, and attaches the three fully built top-level panels to it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_medicalstructedit_ascx @__ctrl) {
            System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlNewMedicalStruct();
            // Child order here sets render order: the establishment editor first, then the
            // reference panel, then the geographic structure panel.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // These line-break literals sit between block-level panels, so they add no visible
            // space of their own.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlNewReferenciel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlNewGeographicalStruct();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Runs once for each instance. The builders below create new controls every time, so no
        /// control is shared between instances, even though the string resource is.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base call runs first, so the base class finishes its own initialization before
            // any resource pointer is set or any child control exists.
            base.FrameworkInitialize();
            // The shared resource pointer is registered before the control tree is built, and
            // after the base initialization has run.
            this.SetStringResourcePointer(ASP.modules_projects_controls_medicalstructedit_ascx.@__stringResource, 0);
            // This builds all three top-level panels on every request, whether or not they end up
            // visible.
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
