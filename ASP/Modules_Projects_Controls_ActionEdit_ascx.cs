/*
 * Builds the whole control tree of an action editing user control and stores each created control
 * in a member inherited from Modules.Projects.Controls.Modules_Projects_Controls_ActionEdit.
 * FrameworkInitialize starts the build by calling __BuildControlTree, which adds one outer panel.
 * Each panel builder calls the builders of its children in markup order and appends them, with
 * LiteralControl text between them. Every builder follows the same sequence: create the control,
 * store it in the inherited member, set SkinID, apply the page's style sheet skin, set ID and
 * explicit properties, and attach events to handlers on the base type. The constructor reads a
 * static string resource while a static flag is unset, and later instances reuse it.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;
    
    
    /// <summary>
    /// Concrete user control for the ActionEdit.ascx virtual path. It only builds and configures
    /// controls, so the click and selection handlers it attaches, such as ImgBtnSave_Click, belong
    /// to the base type it derives from.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_actionedit_ascx : Modules.Projects.Controls.Modules_Projects_Controls_ActionEdit {
        
        /// <summary>
        /// Becomes true once a constructor has read the string resource. Because it is static, it
        /// spans every instance in the application domain, not just one request.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Keeps the value returned by ReadStringResource so later instances skip the read.
        /// FrameworkInitialize hands it to SetStringResourcePointer, and the constructor fills it
        /// first because it always runs before FrameworkInitialize.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// Runs for every instance. Only the resource read is guarded by the static flag; the
        /// virtual path is set every time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_actionedit_ascx() {
            // Gives the control its app-relative path, so ResolveUrl and TemplateSourceDirectory
            // resolve against ~/Modules/Projects/Controls/ rather than the folder of the hosting
            // page.
            AppRelativeVirtualPath = "~/Modules/Projects/Controls/ActionEdit.ascx";
            // Reads the resource only while the flag is false. After the first read, instances go
            // straight on with the stored value.
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the first of the nine menu image buttons. The control goes into the inherited
        /// ImgBtnDebut member before it is configured, so base-type code can reach it. SkinID is
        /// set before ApplyStyleSheetSkin because the theme's skin is chosen by that ID. Properties
        /// set after the call override any value the skin supplied.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
        
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID must stay the same on every request, because it is part of the posted field
            // name and the view state key used to match this button on postback.
            @__ctrl.ID = "ImgBtnDebut";
            // The handler is attached while the tree is built. On a postback where this button was
            // clicked, the posted click coordinates raise Click and run ImgBtnDebut_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same sequence as the ImgBtnDebut builder. The SkinID, ImgBtnPagePrés, differs from the
        /// ID ImgBtnPrevPage, so the skin is found by that SkinID string and not by the ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrevPage() {
        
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
        /// The accented character in both ID and SkinID becomes part of the rendered id and name
        /// attributes. Any script or style rule that selects this button must use the same string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
        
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
        /// Same create, store, skin, configure and wire sequence. Clicks are routed to
        /// ImgBtnSuiv_Click.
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
        
        /// <summary>
        /// The skin lookup uses the SkinID ImgBtnPAgeSuiv exactly as written, which has no textual
        /// link to the ID ImgBtnNextPage.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNextPage() {
        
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
        /// Last of the six navigation buttons. PnlMenu places a wider gap after it to set them
        /// apart from the three edit buttons.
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
        /// Uses the ImgBtn_mn_new skin. It is the first of the three buttons placed after the gap
        /// in PnlMenu.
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
        /// ImageButton keeps its default CausesValidation of true. A click on this or any other
        /// menu button therefore runs Val1 on the server before the handler. ImgBtnSave_Click still
        /// runs when TxtActionLabel is empty, and Page.IsValid is then false.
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
        /// CausesValidation is not turned off here either. A Cancel click with an empty action
        /// label still raises ImgBtnCancel_Click, with Page.IsValid false.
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
        /// Builds the toolbar panel and fills it with the nine image buttons: six navigation
        /// buttons, then New, Save and Cancel. AddParsedSubObject appends to the Controls
        /// collection, so the order of calls here sets both the rendered order and the child index
        /// order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlMenu() {
        
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // Height and Width are set after ApplyStyleSheetSkin, so the 20 by 320 pixel size wins
            // over any size the PnlMenu skin gives.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Literal children carry the whitespace from the markup between buttons. Since the
            // images render inline, removing these literals changes the spacing between them.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            System.Web.UI.WebControls.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton @__ctrl5;
            @__ctrl5 = this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.WebControls.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl6);
            // The three non-breaking spaces make the visible gap between the navigation group and
            // the edit group.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n\r\n  &nbsp; &nbsp; &nbsp;\r\n\r\n        "));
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
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n       "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for the timing mode list. Text starts empty, so the label renders no
        /// visible caption until Text is assigned before render.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTimingMode() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblTimingMode = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTimingMode";
            // Bold is set after skinning, so the caption is bold whatever the LblStandard skin
            // specifies.
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the timing mode list with no items. Any items have to be added before render, and
        /// on postback the posted selection is matched only against the items present at that time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpTimingMode() {
        
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpTimingMode = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpTimingMode";
            // Starts disabled. Browsers do not submit a disabled select, so no value is posted for
            // it and SelectedIndexChanged cannot fire until Enabled is set to true on some
            // request.
            @__ctrl.Enabled = false;
            // AutoPostBack submits the form as soon as the selection changes in the browser. The
            // server then raises DrpTimingMode_SelectedIndexChanged after the load phase.
            @__ctrl.AutoPostBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpTimingMode_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for TxtActionLabel, with the same empty, bold pattern as LblTimingMode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblActionLabel() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblActionLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblActionLabel";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Holds the action's label text. MaxLength 100 is rendered as the maxlength attribute,
        /// which the browser applies while the user types.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtActionLabel() {
        
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtActionLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtActionLabel";
            @__ctrl.MaxLength = 100;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Requires TxtActionLabel to be filled in. RequiredFieldValidator trims the value and
        /// compares it with InitialValue, which stays empty here. Input of only spaces, for example
        /// "   ", trims to an empty string and fails.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.RequiredFieldValidator @__BuildControlVal1() {
        
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.RequiredFieldValidator();
            this.Val1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Val1";
            // ControlToValidate is looked up by ID inside the same naming container. If
            // TxtActionLabel's ID is renamed and this string is not, the framework throws when it
            // tries to find the control.
            @__ctrl.ControlToValidate = "TxtActionLabel";
            // With client script off, the form submits even when the label is empty. The check
            // runs only on the server during postback validation, and its result shows in
            // Page.IsValid.
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for DrpRoleSource, with the same empty, bold pattern as LblTimingMode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblRoleSource() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblRoleSource = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblRoleSource";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Unlike DrpTimingMode, this list stays enabled and has no AutoPostBack. Its selection
        /// reaches the server only with the next submit started by another control, such as a menu
        /// button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpRoleSource() {
        
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpRoleSource = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpRoleSource";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for DrpRoleDestination, built the same way as the other captions.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblRoleDestination() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblRoleDestination = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblRoleDestination";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Same setup as DrpRoleSource. Both lists are 150 pixels wide and start with no items.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpRoleDestination() {
        
            System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.DropDownList();
            this.DrpRoleDestination = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpRoleDestination";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for TxtTimingDeadLine, empty and bold like the others.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblTimingDeadLine() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblTimingDeadLine = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTimingDeadLine";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// MaxLength 4 limits typing to four characters, for example 1234. Nothing here restricts
        /// those characters to digits.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtTimingDeadLine() {
        
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtTimingDeadLine = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtTimingDeadLine";
            @__ctrl.MaxLength = 4;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for TxtComment, with the same empty, bold pattern.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblComment() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// TextMode stays at its single-line default, so the 30 pixel height only makes the box
        /// taller. The user cannot type line breaks, and the 250 limit applies as a maxlength
        /// attribute.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox @__BuildControlTxtComment() {
        
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.MaxLength = 250;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(30, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Anthem checkbox with AutoUpdateAfterCallBack on. Anthem re-renders it in the response to
        /// its callbacks, so a change to Checked made during a callback reaches the browser without
        /// a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlChkActive() {
        
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkActive = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkActive";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.TextAlign = System.Web.UI.WebControls.TextAlign.Left;
            // Font is set explicitly to Verdana at 11 pixels, after skinning. No SkinID is given,
            // so only a default CheckBox skin could apply.
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            return @__ctrl;
        }
        
        /// <summary>
        /// Configured the same way as ChkActive. It sits in the neighbouring 100 pixel cell of the
        /// nested table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox @__BuildControlChkEchantillonFlag() {
        
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkEchantillonFlag = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkEchantillonFlag";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.TextAlign = System.Web.UI.WebControls.TextAlign.Left;
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 420 pixel high form panel as an HTML table. Each 300 pixel wide row holds a
        /// caption label, a line break and an input, in this order: timing mode, action label, role
        /// source, role destination, timing deadline and comment. A last row holds a nested table
        /// with the two checkboxes. The literal strings are the markup between these controls, so
        /// tags opened in one literal are closed in a later one and must stay balanced across them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl1() {
        
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(420, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 40px\">\r\n" +
                        "              <tr>\r\n               <td style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblTimingMode();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.DropDownList @__ctrl2;
            @__ctrl2 = this.@__BuildControlDrpTimingMode();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n           </tr>\r\n               <tr>\r\n                <t" +
                        "d style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl3;
            @__ctrl3 = this.@__BuildControlLblActionLabel();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl4;
            @__ctrl4 = this.@__BuildControlTxtActionLabel();
            @__parser.AddParsedSubObject(@__ctrl4);
            // The red asterisk is plain markup that marks the action label as required. The rule
            // itself comes from Val1, which is appended right after it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                    "));
            System.Web.UI.WebControls.RequiredFieldValidator @__ctrl5;
            @__ctrl5 = this.@__BuildControlVal1();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n               " +
                        " <td style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl6;
            @__ctrl6 = this.@__BuildControlLblRoleSource();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.DropDownList @__ctrl7;
            @__ctrl7 = this.@__BuildControlDrpRoleSource();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td" +
                        " style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControlLblRoleDestination();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.DropDownList @__ctrl9;
            @__ctrl9 = this.@__BuildControlDrpRoleDestination();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            \r\n             <tr>\r" +
                        "\n                <td style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControlLblTimingDeadLine();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl11;
            @__ctrl11 = this.@__BuildControlTxtTimingDeadLine();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <t" +
                        "d style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label @__ctrl12;
            @__ctrl12 = this.@__BuildControlLblComment();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox @__ctrl13;
            @__ctrl13 = this.@__BuildControlTxtComment();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n            \r\n "+
                        "            <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n             <tr>\r\n        " +
                        "      <td style=\"width: 100px\">\r\n             "));
            global::Anthem.CheckBox @__ctrl14;
            @__ctrl14 = this.@__BuildControlChkActive();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n             <td style=\"width: 100px\">\r\n             "));
            global::Anthem.CheckBox @__ctrl15;
            @__ctrl15 = this.@__BuildControlChkEchantillonFlag();
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n             \r\n             </tr>\r\n             </table>\r\n       " +
                        "      \r\n             </tr>\r\n           </table>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Red, 11 pixel Verdana text that is 270 pixels wide, so it fits inside the 320 pixel
        /// PnlDetail. Visible is set to true explicitly; a hidden label would render no markup at
        /// all.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
        
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Wraps LblDetail in a panel with automatic scroll bars, so text larger than the panel
        /// scrolls inside it. No height is set here, so any height limit comes from the PnlDetail
        /// skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
        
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
            System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// Outer panel of the control, 440 by 320 pixels, holding PnlMenu, Pnl1 and PnlDetail in
        /// that order. The first two use up the whole set height: 20 plus 420 equals 440, which
        /// leaves no set room for PnlDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlProduct() {
        
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlProduct = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin can apply only a default Panel skin, if the
            // theme defines one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlProduct";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(440, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     "));
            System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnl1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the single root panel to the control passed in, which FrameworkInitialize passes as
        /// this. Every other control hangs below PnlProduct, so the whole tree and all event hooks
        /// exist once this returns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_actionedit_ascx @__ctrl) {
            System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlProduct();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
        }
        
        /// <summary>
        /// Runs as the framework prepares the control, before its Init event. This means every
        /// child control and handler exists before view state and posted data are loaded, which
        /// postback events rely on. The base call runs first, then the string resource pointer is
        /// set, and only then is the tree built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            SetStringResourcePointer(@__stringResource, 0);
            @__BuildControlTree(this);
        }
    }
}
