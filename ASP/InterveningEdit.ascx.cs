/*
 * Builds the control tree for an edit form as nested panels, labels, text boxes, drop-down lists,
 * image buttons, validators and one file upload, and attaches each piece to a field of the base
 * class. FrameworkInitialize runs the build: it hands the shared string resource to the control,
 * then __BuildControlTree adds two top-level panels. Each panel builder calls its child builders
 * in the order the children should render, with LiteralControl pieces of HTML between them. Every
 * builder follows the same steps: create the control, store it in its field, set SkinID, apply the
 * page skin, set ID, set explicit properties and hook events. Only PnlNewIntervening starts
 * visible; PnlNewReferenciel and several address and contact fields start hidden.
 */
#pragma warning disable 1591

namespace ASP
{
    /// <summary>
    /// The control class derives from the base control and adds no behaviour of its own beyond
    /// building the child tree. The base class supplies every field assigned here (ImgBtnDebut,
    /// TxtName, PnlNewReferenciel and the rest) and every event handler wired here. Code in the
    /// base class can therefore reach the same instances that end up rendered.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_interveningedit_ascx : global::Modules.Commun.Controls.Modules_Commun_Controls_InterveningEdit {
        
        /// <summary>
        /// Static flag shared by every instance of this control type in the application domain. It
        /// is set to true once __stringResource has been loaded, so later constructions skip the
        /// read.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Holds the object returned by ReadStringResource. Because it is static, one copy serves
        /// all instances, and FrameworkInitialize passes it to SetStringResourcePointer for each
        /// new instance.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// DebuggerNonUserCode tells the debugger to step over this constructor and the builders
        /// below. The constructor only records the control's virtual path and loads the shared
        /// string resource on first use; it builds no children, because that happens later in
        /// FrameworkInitialize.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_interveningedit_ascx() {
            // The app-relative path ("~/...") is what the control uses to resolve its own relative
            // URLs. It must be set before children are built, so that any path resolution during
            // the build sees the right folder.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/InterveningEdit.ascx";
            // Lazy one-time load: the first construction that finds the flag false reads the
            // resource and stores it. The flag is set only after the store, so a later instance
            // that sees true also finds __stringResource filled.
            if ((global::ASP.modules_commun_controls_interveningedit_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_interveningedit_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_commun_controls_interveningedit_ascx.@__initialized = true;
            }
        }

        /// <summary>
        /// Creates the ImgBtnDebut image button, the first of the six navigation buttons in
        /// PanelEditMenu. The steps here repeat in every builder below. The field is stored first,
        /// then the skin is applied, then ID and event wiring are set. The new button is returned
        /// to __BuildControlPanelEditMenu, which adds it as a child.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnDebut() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            // Storing the instance in the base-class field before the button is configured means
            // the field and the tree share one object. Base-class code that reads ImgBtnDebut
            // later changes exactly what is rendered.
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            // ApplyStyleSheetSkin copies the values that the page's style sheet theme defines for
            // an ImageButton with SkinID "ImgBtnDebut". The skin therefore has to be applied after
            // SkinID is set, or the default skin is used instead. Any property assigned after this
            // call overrides the skin's value for the same property.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The ID is what postback event routing and view state use to find this button on the
            // next request. Renaming it breaks the Click event for requests posted with the old
            // name.
            @__ctrl.ID = "ImgBtnDebut";
            // Hooks ImgBtnDebut_Click from the base class, so a click on this button runs that
            // handler during the postback. An ImageButton keeps CausesValidation at its default of
            // true unless it is set, and here it is not. A click therefore also runs server
            // validation of the validators in the default group.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the ImgBtnPrevPage navigation button. Its SkinID "ImgBtnPagePrés" differs from
        /// its ID. Skin lookup uses SkinID only, so renaming the ID leaves the look unchanged,
        /// while editing the SkinID changes which skin entry applies.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnPrevPage() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            // Click goes to ImgBtnPrevPage_Click in the base class. The handler is bound to the
            // field-backed instance created just above.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnPrés, the third button of the menu strip. Here the SkinID and ID match, so
        /// a theme entry named "ImgBtnPrés" styles it. Clicks go to ImgBtnPrés_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnPrés() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSuiv, the fourth button in the strip. It follows the same field, skin, ID
        /// and Click order as the others and routes clicks to ImgBtnSuiv_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSuiv() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnNextPage. Its skin comes from the entry "ImgBtnPAgeSuiv", which is spelled
        /// differently from the ID "ImgBtnNextPage". Keep both strings exactly as written when
        /// editing the theme or the markup.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnNextPage() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFin, the sixth and last navigation button. After it,
        /// __BuildControlPanelEditMenu inserts the spacer literal that separates the navigation
        /// group from the New, Save and Cancel buttons.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnFin() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnNew, styled by the "ImgBtn_mn_new" skin. Clicks are handled by
        /// ImgBtnNew_Click in the base class.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnNew() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnNew = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_new";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNew";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnNew_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSave. It uses the same "ImgBtn_mn_save" skin as ImgBtnReferencielSave in
        /// the other panel, so both save buttons look the same. Each still has its own ID and its
        /// own Click handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSave() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnCancel with the "ImgBtn_mn_cancel" skin, which ImgBtnReferencielCancel also
        /// uses. Clicks run ImgBtnCancel_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnCancel() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 320×20 px menu strip at the top of PnlNewIntervening. It creates the nine
        /// image buttons in render order: ImgBtnDebut, ImgBtnPrevPage, ImgBtnPrés, ImgBtnSuiv,
        /// ImgBtnNextPage, ImgBtnFin, then ImgBtnNew, ImgBtnSave and ImgBtnCancel. Whitespace
        /// literals separate the buttons.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPanelEditMenu() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // Height and width are set after the "PnlMenu" skin is applied, so these pixel sizes
            // win over any size the skin defines.
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // IParserAccessor.AddParsedSubObject appends children to the panel's Controls
            // collection in call order. The sequence of calls below is therefore the order in
            // which the buttons and literals render.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The "\r\n        " literals keep the whitespace between buttons. In the browser that
            // becomes a single space between adjacent images.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl1 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl2 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl3 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl4 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl5 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl6 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl6);
            // Three &nbsp; entities between newlines make a wider visible gap after ImgBtnFin.
            // This splits the six navigation buttons from the three New/Save/Cancel buttons.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        &nbsp; &nbsp; &nbsp;\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl7 = this.__BuildControlImgBtnNew();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl8 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl9 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl9);
            // The closing whitespace literal is the panel's last child. The panel is then returned
            // to __BuildControlPnlNewIntervening, which adds it first among its children.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Name" caption shown above TxtName in the first cell of the form table.
        /// Bold is set after the "LblStandard" skin, so it overrides the skin's weight.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblName() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblName";
            @__ctrl.Text = "Name";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtName, a 130 px single-line box whose maxlength attribute caps browser input at
        /// 50 characters. The inline "position: static" style goes in through IAttributeAccessor,
        /// so it is rendered as a raw style attribute next to whatever the skin emits.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtName() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtName = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtName";
            // MaxLength only limits what the browser accepts. The value posted back is still
            // whatever the request carries.
            @__ctrl.MaxLength = 50;
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(130D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds RV1, the required-field validator placed right after TxtName in the first cell.
        /// Its ControlToValidate names "TxtFirstName", so it checks whichever control has that ID
        /// in the same naming container. Renaming TxtFirstName means updating this string too, or
        /// validation throws when it cannot find the control. It has no SkinID, so
        /// ApplyStyleSheetSkin applies the theme's default RequiredFieldValidator skin, if there is
        /// one.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRV1() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RV1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RV1";
            @__ctrl.ControlToValidate = "TxtFirstName";
            // With client script off, the check only runs on the server during a postback that
            // validates, such as a click on an ImageButton. The "*" appears only in the page
            // returned after that postback.
            @__ctrl.EnableClientScript = false;
            // With no Text set, the validator displays its ErrorMessage "*" in place when the
            // check fails. It is styled as 10 px Verdana by the next two assignments.
            @__ctrl.ErrorMessage = "*";
            @__ctrl.Font.Names = new string[1] {
                    "Verdana"};
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgIntervening, a 70×70 px image in the right-hand cell of the first table row.
        /// It has no SkinID and no ImageUrl, and starts hidden.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Image __BuildControlImgIntervening() {
            global::System.Web.UI.WebControls.Image @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Image();
            this.ImgIntervening = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgIntervening";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(70D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(70D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Visible = false keeps the image out of the rendered HTML until code sets it to true.
            // It stays in the control tree meanwhile, so its field can be reached and changed.
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "First name" caption for the second row's left cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblFirstName() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblFirstName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFirstName";
            @__ctrl.Text = "First name";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtFirstName with the same 50-character limit, 130 px width and inline static
        /// style as TxtName. Its ID "TxtFirstName" is the target of RV1.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtFirstName() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtFirstName = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFirstName";
            @__ctrl.MaxLength = 50;
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(130D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds RV2, placed right after TxtFirstName in the second row. Its ControlToValidate is
        /// "TxtName", so RV1 and RV2 each check the box in the other cell. Both use client script
        /// off, "*" as the message and 10 px Verdana.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRV2() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RV2 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RV2";
            @__ctrl.ControlToValidate = "TxtName";
            @__ctrl.EnableClientScript = false;
            @__ctrl.ErrorMessage = "*";
            @__ctrl.Font.Names = new string[1] {
                    "Verdana"};
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(10D, global::System.Web.UI.WebControls.UnitType.Pixel));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the caption above DrpFunction in the second row's right cell. Its Text is "First
        /// name", the same string used by the LblSpeciality, LblType and LblConfidentInfo builders.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblFunction() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblFunction = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFunction";
            @__ctrl.Text = "First name";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpFunction, a 145 px drop-down list. It has no items at build time, so any list
        /// content has to be supplied before render.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList __BuildControlDrpFunction() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpFunction = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpFunction";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AutoPostBack makes the browser submit the form as soon as the selection changes. On
            // that postback, DrpFunction_SelectedIndexChanged in the base class runs, because of
            // the handler wired on the next line.
            @__ctrl.AutoPostBack = true;
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.DrpFunction_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold caption above DrpSpeciality in the third row's left cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblSpeciality() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblSpeciality = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSpeciality";
            @__ctrl.Text = "First name";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpSpeciality: 145 px wide, auto-posting, with its change handled by
        /// DrpSpeciality_SelectedIndexChanged. Like DrpFunction, it starts with no items.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList __BuildControlDrpSpeciality() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpSpeciality = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSpeciality";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoPostBack = true;
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.DrpSpeciality_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold caption above DrpType in the third row's right cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblType() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblType = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblType";
            @__ctrl.Text = "First name";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpType, 145 px wide with no change handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList __BuildControlDrpType() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpType = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpType";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AutoPostBack is false, so changing DrpType sends nothing by itself. The new
            // selection reaches the server only with the next postback triggered by another
            // control.
            @__ctrl.AutoPostBack = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblConfidentInfo. Unlike the captions above it, it sets no Font.Bold, so its
        /// weight comes from the "LblStandard" skin alone.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblConfidentInfo() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblConfidentInfo = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfidentInfo";
            @__ctrl.Text = "First name";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtConfidentInfo: 145 px wide, capped at 250 characters, styled by the
        /// "TxtStandardFilter" skin rather than "TxtStandard".
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtConfidentInfo() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtConfidentInfo = @__ctrl;
            @__ctrl.SkinID = "TxtStandardFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtConfidentInfo";
            @__ctrl.MaxLength = 250;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AutoPostBack on a TextBox submits the form when the box loses focus after its text
            // has changed. No TextChanged handler is attached here, so the postback only refreshes
            // the page with the new value in view state.
            @__ctrl.AutoPostBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the "Phone" caption for the fourth row's right cell. It has no bold override.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblPhone() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblPhone = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPhone";
            @__ctrl.Text = "Phone";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtPhone: a 50-character, 145 px box with the "TxtStandardFilter" skin. It posts
        /// back on change and has no handler wired here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtPhone() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtPhone = @__ctrl;
            @__ctrl.SkinID = "TxtStandardFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPhone";
            @__ctrl.MaxLength = 50;
            @__ctrl.AutoPostBack = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblComment with empty Text and Font.Bold explicitly false, so bold is off even if
        /// the skin enables it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblComment() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Text = "";
            @__ctrl.Font.Bold = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtComment, a 295×25 px multi-line box spanning both columns. It takes its skin
        /// from the "DrpStandard" entry, which is used by the drop-down lists.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtComment() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.MaxLength = 250;
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(295D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(25D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // MultiLine mode renders a textarea instead of an input element. The pixel height then
            // sets the visible area rather than a single-line field.
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.MultiLine;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the "Image" caption above the Upload control.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblImage() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblImage = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblImage";
            @__ctrl.Text = "Image";
            return @__ctrl;
        }

        /// <summary>
        /// Builds Upload as an Anthem.FileUpload. It has no SkinID, so only a default skin for that
        /// type, if the theme has one, is applied.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.FileUpload __BuildControlUpload() {
            global::Anthem.FileUpload @__ctrl;
            @__ctrl = new global::Anthem.FileUpload();
            this.Upload = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // After the ID, three raw attributes are set through IAttributeAccessor: name
            // "Upload", a groove border and size style string, and type "file". These are written
            // into the rendered tag exactly as given.
            @__ctrl.ID = "Upload";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("name", "Upload");
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "border-left-color: gainsboro;\r\n                        border-bottom-color: gainsboro; border-top-style: groove; border-top-color: gainsboro;\r\n                        border-right-style: groove; border-left-style: groove; height: 20px; border-bottom-style: groove;\r\n                        width: 170px");
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("type", "file");
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblGeographicalSector: bold, with its own ID as placeholder Text. It starts
        /// hidden, like its drop-down list.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblGeographicalSector() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblGeographicalSector = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblGeographicalSector";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "LblGeographicalSector";
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpGeographicalSector, 300 px wide to fill both columns. It auto-posts on change
        /// but has no handler wired, and it starts hidden.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList __BuildControlDrpGeographicalSector() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpGeographicalSector = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpGeographicalSector";
            @__ctrl.AutoPostBack = true;
            @__ctrl.Visible = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(300D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblAdress, the first of the hidden address and contact captions. Each caption and
        /// its box start with Visible = false, so none of that block renders until code shows it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblAdress() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblAdress = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAdress";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Adresse";
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtAdress, a hidden 295×25 px multi-line box limited to 250 characters.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtAdress() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtAdress = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtAdress";
            @__ctrl.MaxLength = 250;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(25D, global::System.Web.UI.WebControls.UnitType.Pixel);
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.TextMode = global::System.Web.UI.WebControls.TextBoxMode.MultiLine;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(295D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden "Country" caption, fixed at 100 px wide.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblCountry() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblCountry = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCountry";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Country";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtCountry: hidden, 145 px wide, 250-character limit. Here MaxLength is set last,
        /// which makes no difference because none of these properties depends on another.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtCountry() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtCountry = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCountry";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            @__ctrl.MaxLength = 250;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden "Governorship" caption, which is narrower at 45 px than the 100 px
        /// captions in the same table.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblGovernorship() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblGovernorship = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblGovernorship";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Governorship";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(45D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtGovernorship: hidden, 145 px wide, 250-character limit.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtGovernorship() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtGovernorship = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtGovernorship";
            @__ctrl.MaxLength = 250;
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden city caption at 45 px width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblCity() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblCity = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCity";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Ville";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(45D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtCity: hidden, 145 px wide, 250-character limit.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtCity() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtCity = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtCity";
            @__ctrl.MaxLength = 250;
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden postal-code caption at 100 px width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblPostalCode() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblPostalCode = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPostalCode";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Code postale";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtPostalCode: hidden, 145 px wide, capped at 50 characters rather than 250.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtPostalCode() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtPostalCode = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtPostalCode";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            @__ctrl.MaxLength = 50;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden "Fax" caption at 100 px width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblFax() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblFax = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFax";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Fax";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtFax: hidden, 145 px wide, capped at 50 characters.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtFax() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtFax = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFax";
            @__ctrl.MaxLength = 50;
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblEmail, hidden and 100 px wide. No Text is set, so it shows only what the skin
        /// or later code puts there.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblEmail() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblEmail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEmail";
            @__ctrl.Font.Bold = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtEmail: hidden, 145 px wide, 250-character limit.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtEmail() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtEmail = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEmail";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            @__ctrl.MaxLength = 250;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden "Web site" caption at 100 px width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblWebSite() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblWebSite = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblWebSite";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Web site";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtWebSite: hidden, 145 px wide, 250-character limit. It fills the last table
        /// cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtWebSite() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtWebSite = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtWebSite";
            ((global::System.Web.UI.IAttributeAccessor)(@__ctrl)).SetAttribute("Style", "position: static");
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(145D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = false;
            @__ctrl.MaxLength = 250;
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlIntervening1, the 320×470 px form body. It lays out every field built above in
        /// an HTML table 300 px wide, mostly two 150 px cells per row. Each field's caption, a
        /// &lt;br /&gt;, then its input, so the label sits above the box. The literals open and
        /// close the rows and cells around each child, so adding or removing a field means editing
        /// the neighbouring literals too.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlIntervening1() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlIntervening1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlIntervening1";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(470D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and the first row's 300 px left cell, which will hold the Name
            // caption, TxtName and RV1.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" width=\"300\">\r\n            <tr>\r\n                <td style=\"width: 300px\" valign=\"top\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl1 = this.__BuildControlLblName();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl2 = this.__BuildControlTxtName();
            @__parser.AddParsedSubObject(@__ctrl2);
            // RV1 is added directly after TxtName with no literal between them, so its "*" renders
            // on the same line as the box.
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl3 = this.__BuildControlRV1();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the first cell after an empty red span and opens the right-aligned cell for
            // ImgIntervening.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<span\r\n                                style=\"font-size: 12pt; color: red\"></span></td>\r\n                <td align=\"right\" style=\"width: 150px\" valign=\"top\">\r\n                    "));
            global::System.Web.UI.WebControls.Image @__ctrl4 = this.__BuildControlImgIntervening();
            @__parser.AddParsedSubObject(@__ctrl4);
            // Ends the first row and starts the second, whose left cell holds the first-name
            // caption, TxtFirstName and RV2.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\" valign=\"top\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl5 = this.__BuildControlLblFirstName();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl6 = this.__BuildControlTxtFirstName();
            @__parser.AddParsedSubObject(@__ctrl6);
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl7 = this.__BuildControlRV2();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Right cell of the second row: LblFunction above DrpFunction.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\" valign=\"top\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl8 = this.__BuildControlLblFunction();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.DropDownList @__ctrl9 = this.__BuildControlDrpFunction();
            @__parser.AddParsedSubObject(@__ctrl9);
            // Third row: LblSpeciality and DrpSpeciality on the left, then LblType and DrpType on
            // the right.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl10 = this.__BuildControlLblSpeciality();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.DropDownList @__ctrl11 = this.__BuildControlDrpSpeciality();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl12 = this.__BuildControlLblType();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.DropDownList @__ctrl13 = this.__BuildControlDrpType();
            @__parser.AddParsedSubObject(@__ctrl13);
            // Fourth row: LblConfidentInfo with TxtConfidentInfo on the left, then LblPhone with
            // TxtPhone on the right.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl14 = this.__BuildControlLblConfidentInfo();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl15 = this.__BuildControlTxtConfidentInfo();
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl16 = this.__BuildControlLblPhone();
            @__parser.AddParsedSubObject(@__ctrl16);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl17 = this.__BuildControlTxtPhone();
            @__parser.AddParsedSubObject(@__ctrl17);
            // Fifth row: one cell spanning both columns (colspan 2) for LblComment and the 295 px
            // TxtComment.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td colspan=\"2\" style=\"width: 300px;\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl18 = this.__BuildControlLblComment();
            @__parser.AddParsedSubObject(@__ctrl18);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl19 = this.__BuildControlTxtComment();
            @__parser.AddParsedSubObject(@__ctrl19);
            // Sixth row: another full-width cell for the Image caption and the Upload control.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td colspan=\"2\" style=\"width: 300px;\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl20 = this.__BuildControlLblImage();
            @__parser.AddParsedSubObject(@__ctrl20);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.FileUpload @__ctrl21 = this.__BuildControlUpload();
            @__parser.AddParsedSubObject(@__ctrl21);
            // Seventh row: full-width cell for the hidden geographical sector caption and its 300
            // px list.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 300px;\" colspan=\"2\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl22 = this.__BuildControlLblGeographicalSector();
            @__parser.AddParsedSubObject(@__ctrl22);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.DropDownList @__ctrl23 = this.__BuildControlDrpGeographicalSector();
            @__parser.AddParsedSubObject(@__ctrl23);
            // From here on, each row holds only controls that start hidden. The table structure
            // still renders, but the cells stay empty until those controls are made visible.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n              \r\n            </tr>\r\n            <tr>\r\n                <td colspan=\"2\" style=\"width: 300px;\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl24 = this.__BuildControlLblAdress();
            @__parser.AddParsedSubObject(@__ctrl24);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl25 = this.__BuildControlTxtAdress();
            @__parser.AddParsedSubObject(@__ctrl25);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl26 = this.__BuildControlLblCountry();
            @__parser.AddParsedSubObject(@__ctrl26);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl27 = this.__BuildControlTxtCountry();
            @__parser.AddParsedSubObject(@__ctrl27);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl28 = this.__BuildControlLblGovernorship();
            @__parser.AddParsedSubObject(@__ctrl28);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl29 = this.__BuildControlTxtGovernorship();
            @__parser.AddParsedSubObject(@__ctrl29);
            // City on the left, postal code on the right. The right cell is given a fixed 37 px
            // height.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl30 = this.__BuildControlLblCity();
            @__parser.AddParsedSubObject(@__ctrl30);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl31 = this.__BuildControlTxtCity();
            @__parser.AddParsedSubObject(@__ctrl31);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\" height=\"37\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl32 = this.__BuildControlLblPostalCode();
            @__parser.AddParsedSubObject(@__ctrl32);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl33 = this.__BuildControlTxtPostalCode();
            @__parser.AddParsedSubObject(@__ctrl33);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl34 = this.__BuildControlLblFax();
            @__parser.AddParsedSubObject(@__ctrl34);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl35 = this.__BuildControlTxtFax();
            @__parser.AddParsedSubObject(@__ctrl35);
            // The fax row's right cell is left empty at 37 px height to keep the two-column grid
            // aligned.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\" height=\"37\">\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 150px\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl36 = this.__BuildControlLblEmail();
            @__parser.AddParsedSubObject(@__ctrl36);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl37 = this.__BuildControlTxtEmail();
            @__parser.AddParsedSubObject(@__ctrl37);
            // Last row: email on the left, web site on the right.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 150px\" height=\"37\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl38 = this.__BuildControlLblWebSite();
            @__parser.AddParsedSubObject(@__ctrl38);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl39 = this.__BuildControlTxtWebSite();
            @__parser.AddParsedSubObject(@__ctrl39);
            // Closes the last row and the table. The panel is then returned as the second child of
            // PnlNewIntervening.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail: 270 px wide, red foreground, empty text. Text set on it later shows in
        /// red inside PnlDetail.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblDetail() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.ForeColor = global::System.Drawing.Color.Red;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(270D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlDetail, the 320 px box below the form. ScrollBars.Auto renders overflow: auto,
        /// so long text in LblDetail scrolls inside the panel instead of stretching the layout.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.Label @__ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);
            // The &nbsp; after the label keeps the panel from collapsing when LblDetail's Text is
            // empty.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("&nbsp;\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlNewIntervening, the first of the two top-level panels and the one visible at
        /// start. It holds the menu strip, the form table and the detail box, in that render order.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlNewIntervening() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlNewIntervening = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewIntervening";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(475D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            // PanelEditMenu is built and added first, so the buttons render above the form.
            // Swapping these calls moves the strip.
            global::System.Web.UI.WebControls.Panel @__ctrl1 = this.__BuildControlPanelEditMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl2 = this.__BuildControlPnlIntervening1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl3 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnReferencielSave for the PnlNewReferenciel view. It uses the same skin as
        /// ImgBtnSave but has its own ID, so a click raises only ImgBtnReferencielSave_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnReferencielSave() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnReferencielSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielSave";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnReferencielCancel, whose clicks go to ImgBtnReferencielCancel_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton __BuildControlImgBtnReferencielCancel() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnReferencielCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielCancel";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 320×20 px "PnlMenu" strip for the second view, holding only the save and
        /// cancel buttons separated by whitespace literals.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlReferencielMenu() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlReferencielMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlReferencielMenu";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl1 = this.__BuildControlImgBtnReferencielSave();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl2 = this.__BuildControlImgBtnReferencielCancel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblTitle with "Title" as its starting text and bold forced off. It sits in the
        /// first row of Pnl's table.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblTitle() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Title";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the bold "Label" caption above TxtLabel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblLabel() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Label";
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtLabel, a 260 px box limited to 250 characters. Its ID is the target of
        /// RequiredFieldValidator3.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox __BuildControlTxtLabel() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            @__ctrl.MaxLength = 250;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(260D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds RequiredFieldValidator3, which checks "TxtLabel" on the server only, since client
        /// script is off. It sets no Text and no font, so any visible marker for a missing value
        /// depends on the theme's default validator skin. The red asterisk next to the box is
        /// static markup.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.RequiredFieldValidator __BuildControlRequiredFieldValidator3() {
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.RequiredFieldValidator();
            this.RequiredFieldValidator3 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RequiredFieldValidator3";
            @__ctrl.ControlToValidate = "TxtLabel";
            @__ctrl.EnableClientScript = false;
            @__ctrl.ErrorMessage = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds Pnl, the 320×470 px, left-aligned body of the second view, using the same
        /// "PnlWebPartDetail" skin as PnlIntervening1. It contains a one-column table with the
        /// title row and the label entry row.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnl() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.Pnl = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(470D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // The table is held to 102 px height with a static position. Each cell is 297 px wide
            // and top-aligned.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: static; height: 102px\">\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl1 = this.__BuildControlLblTitle();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            global::System.Web.UI.WebControls.Label @__ctrl2 = this.__BuildControlLblLabel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::System.Web.UI.WebControls.TextBox @__ctrl3 = this.__BuildControlTxtLabel();
            @__parser.AddParsedSubObject(@__ctrl3);
            // This literal renders a fixed red "*" after TxtLabel, whether or not the value is
            // filled in, and then RequiredFieldValidator3 follows.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<span\r\n                        style=\"font-size: 12pt; color: red\">*</span>\r\n                    "));
            global::System.Web.UI.WebControls.RequiredFieldValidator @__ctrl4 = this.__BuildControlRequiredFieldValidator3();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetailReferenciel: 11 px verdana, red, 270 px wide, no SkinID, so only a
        /// default Label skin, if any, applies. It has no Text assigned here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label __BuildControlLblDetailReferenciel() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDetailReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailReferenciel";
            @__ctrl.Font.Names = new string[1] {
                    "verdana"};
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11D, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = global::System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(270D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the "PnlDetail"-skinned, scrollable 320 px box holding LblDetailReferenciel. No
        /// literal follows the label, so nothing spaces it from the panel's closing tag.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlDetailReferenciel() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlDetailReferenciel = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailReferenciel";
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.Label @__ctrl1 = this.__BuildControlLblDetailReferenciel();
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }

        /// <summary>
        /// Builds PnlNewReferenciel, the second top-level panel: the referenciel menu, then Pnl,
        /// then the detail box.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel __BuildControlPnlNewReferenciel() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlNewReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewReferenciel";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(450D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // It starts hidden, so only PnlNewIntervening renders on the first request. Showing
            // this view needs code that sets Visible to true, and usually hides the other panel.
            @__ctrl.Visible = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320D, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl1 = this.__BuildControlPnlReferencielMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl2 = this.__BuildControlPnl();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl3 = this.__BuildControlPnlDetailReferenciel();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Attaches the two top-level panels to this control, each followed by a newline literal.
        /// The full tree then becomes: the control, then PnlNewIntervening (PanelEditMenu,
        /// PnlIntervening1, PnlDetail), then PnlNewReferenciel (PnlReferencielMenu, Pnl,
        /// PnlDetailReferenciel).
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_commun_controls_interveningedit_ascx @__ctrl) {
            global::System.Web.UI.WebControls.Panel @__ctrl1 = this.__BuildControlPnlNewIntervening();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Adding a panel to the parent after it is fully built places the whole subtree in one
            // step. The child IDs already set inside it then take part in this control's naming
            // container.
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
            global::System.Web.UI.WebControls.Panel @__ctrl2 = this.__BuildControlPnlNewReferenciel();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// The framework calls FrameworkInitialize while setting up the control, before the Init
        /// event. The order below matters: base setup, then the string resource, then the tree.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first, so the control's own framework state exists before
            // the resource pointer is set and children are added.
            base.FrameworkInitialize();
            // Passes the static resource loaded in the constructor to this instance. This is why
            // the constructor must load it before FrameworkInitialize runs.
            this.SetStringResourcePointer(global::ASP.modules_commun_controls_interveningedit_ascx.@__stringResource, 0);
            // Builds and attaches every child. After this call, all base-class fields such as
            // TxtName, DrpFunction and PnlNewReferenciel point to live controls in the tree, ready
            // for the base class's event handlers.
            this.__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
