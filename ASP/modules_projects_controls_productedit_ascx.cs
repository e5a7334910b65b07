/*
 * Builds the fixed control tree of a product edit user control and connects it to the event
 * handlers and fields of its base class. When the framework initializes the control, one tree
 * build creates two top-level Anthem panels. The first holds a navigation and edit button bar, a
 * product form and a red message area. The second, hidden at first, holds a smaller form with one
 * label and one text box, its own save and cancel bar, and its own message area. Each builder
 * method creates a single control, stores it in an inherited field, applies the page skin, sets
 * fixed properties, wires its event and returns it. Its container method then adds it in render
 * order.
 */
namespace ASP {
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Resources;
    using System.Web;
    using System.Web.Security;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

    
    /// <summary>
    /// Every control created below is stored in a field of the base class and wired to a handler
    /// there, so the base class owns all behavior while this class only shapes the tree. Renaming a
    /// field or handler in the base class breaks this class.
    /// </summary>
    [CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_productedit_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ProductEdit {
        
        /// <summary>
        /// Static, so it is shared by every instance in the application domain. The constructor
        /// sets it on the first construction, and it stays true for every later instance.
        /// </summary>
        private static bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_productedit_ascx() {
            // Fixes the control's app-relative location, which the framework uses when it resolves
            // relative paths for this control, whatever page loads it.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProductEdit.ascx";
            // The check runs on each construction, but only the first one finds false, so the
            // assignment below runs once.
            if ((global::ASP.modules_projects_controls_productedit_ascx.__initialized == false)) {
                global::ASP.modules_projects_controls_productedit_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// The first of many single-control builders. Each one creates the control, stores it in
        /// the inherited field so handler code can reach it, sets SkinID and applies the skin, then
        /// gives the ID and wires the event.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnDebut() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnDebut = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because the skin lookup uses it. If
            // it is set later, the control's default skin would apply instead of the named one.
            @__ctrl.SkinID = "ImgBtnDebut";
            // Applies the matching skin from the page's stylesheet theme, if the page has one. Any
            // property set after this line overrides the value from the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            // The Click handler belongs to the base class, so a click on this button runs code
            // that this class does not contain.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnPrevPage() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // The skin name differs from the control ID here. Changing the ID keeps the skin, and
            // changing the skin name here does not affect lookups by ID such as FindControl.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnPrés() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnSuiv() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnNextPage() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            // As with the previous-page button, the skin name and the control ID differ. Note the
            // capital A in this skin name: the lookup needs the skin file to use the same key.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnFin() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnNew() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnNew = @__ctrl;
            // New, Save and Cancel use skin names with the mn_ prefix. The Save and Cancel skins
            // are shared with the second panel's menu bar below, so changing those skins restyles
            // both bars.
            @__ctrl.SkinID = "ImgBtn_mn_new";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNew";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNew_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnSave() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnCancel() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel __BuildControlPanelEditMenu() {
            Panel @__ctrl;
            @__ctrl = new Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // Height and width are set after the skin, so these 20px and 320px values win over any
            // size in the PnlMenu skin.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            // The panel is filled through its parser interface. Each AddParsedSubObject call
            // appends to the panel's child controls, so the order of the calls below is the order
            // in which they render.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Literal controls carry the whitespace and markup found between controls. Removing
            // them changes the emitted HTML and spacing, not the button behavior.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            ImageButton __ctrl1;
            // Building each child right before adding it keeps the creation order equal to the
            // child order, so the inherited field is set by the time the child joins the panel.
            __ctrl1 = this.__BuildControlImgBtnDebut();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ImageButton __ctrl2;
            __ctrl2 = this.__BuildControlImgBtnPrevPage();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ImageButton __ctrl3;
            __ctrl3 = this.__BuildControlImgBtnPrés();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ImageButton __ctrl4;
            __ctrl4 = this.__BuildControlImgBtnSuiv();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ImageButton __ctrl5;
            __ctrl5 = this.__BuildControlImgBtnNextPage();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            ImageButton __ctrl6;
            __ctrl6 = this.__BuildControlImgBtnFin();
            __parser.AddParsedSubObject(__ctrl6);
            // This literal puts three non-breaking spaces between the navigation group and the
            // New, Save and Cancel group. It is the only visible separator between the two groups.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n\r\n  &nbsp; &nbsp; &nbsp;\r\n\r\n        "));
            ImageButton __ctrl7;
            __ctrl7 = this.__BuildControlImgBtnNew();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            ImageButton __ctrl8;
            __ctrl8 = this.__BuildControlImgBtnSave();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            ImageButton __ctrl9;
            __ctrl9 = this.__BuildControlImgBtnCancel();
            __parser.AddParsedSubObject(__ctrl9);
            // The panel is returned with nine image buttons and the whitespace literals between
            // them.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblProductCode() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblProductCode = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductCode";
            // Bold is set after the skin, so bold text shows even if the LblStandard skin sets a
            // different weight.
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox __BuildControlTxtProductCode() {
            global::Anthem.TextBox @__ctrl;
            @__ctrl = new global::Anthem.TextBox();
            this.TxtProductCode = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtProductCode";
            // Input is capped at 20 characters. The same value also limits what the browser lets a
            // user type in this box.
            @__ctrl.MaxLength = 20;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            // The code box starts disabled, so users cannot edit it until code enables it.
            // Browsers do not post disabled inputs back, so the server keeps the value from view
            // state instead.
            @__ctrl.Enabled = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RequiredFieldValidator __BuildControlVal1() {
            RequiredFieldValidator @__ctrl;
            @__ctrl = new RequiredFieldValidator();
            this.Val1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Val1";
            // The validator finds its target by the ID string TxtProductCode. Renaming that text
            // box's ID without changing this string makes validation fail at run time.
            @__ctrl.ControlToValidate = "TxtProductCode";
            // With client script turned off, the empty check runs only on the server. Handlers
            // must check page validity before saving, or an empty code goes through.
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblProductLabel() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblProductLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductLabel";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.TextBox __BuildControlTxtProductLabel() {
            global::Anthem.TextBox @__ctrl;
            @__ctrl = new global::Anthem.TextBox();
            this.TxtProductLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtProductLabel";
            // The product label allows up to 100 characters, five times the 20 allowed for the
            // product code.
            @__ctrl.MaxLength = 100;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private RequiredFieldValidator __BuildControlVal2() {
            RequiredFieldValidator @__ctrl;
            @__ctrl = new RequiredFieldValidator();
            this.Val2 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Val2";
            // Linked to TxtProductLabel by ID string, and like Val1 it checks only on the server
            // because client script is off.
            @__ctrl.ControlToValidate = "TxtProductLabel";
            @__ctrl.EnableClientScript = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblChimical() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblChimical = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblChimical";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpMolecule() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpMolecule = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpMolecule";
            // AutoUpdateAfterCallBack and AutoCallBack are Anthem properties set on this list. Its
            // selection change goes to DrpMolecule_SelectedIndexChanged in the base class.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            // This list uses AutoCallBack, unlike DrpChimical and DrpLaboratory below, which set
            // AutoPostBack. Keep the choice when copying one list's setup to another.
            @__ctrl.AutoCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpMolecule_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpChimical() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpChimical = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpChimical";
            // Hidden from the start, so it does not render until code sets Visible to true. It
            // shares its table cell with DrpMolecule under the LblChimical caption.
            @__ctrl.Visible = false;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            // Sets AutoPostBack rather than the AutoCallBack used by the list beside it. Its
            // change event goes to DrpChimical_SelectedIndexChanged.
            @__ctrl.AutoPostBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpChimical_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblLaboratory() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblLaboratory = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLaboratory";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpLaboratory() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpLaboratory = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpLaboratory";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            // The laboratory list also uses AutoPostBack and, unlike the molecule and chemical
            // lists, does not set AutoUpdateAfterCallBack.
            @__ctrl.AutoPostBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpLaboratory_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblTherapeuticClass1() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblTherapeuticClass1 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTherapeuticClass1";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpTherapeuticClass1() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpTherapeuticClass1 = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpTherapeuticClass1";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            // Both therapeutic class lists set AutoCallBack without AutoUpdateAfterCallBack. Each
            // list raises its own handler in the base class.
            @__ctrl.AutoCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpTherapeuticClass1_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblTherapeuticClass2() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblTherapeuticClass2 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTherapeuticClass2";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList __BuildControlDrpTherapeuticClass2() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpTherapeuticClass2 = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpTherapeuticClass2";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(220, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpTherapeuticClass2_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox __BuildControlChkCompetitor() {
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkCompetitor = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkCompetitor";
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            // The caption is the fixed text Competitor, set here in code.
            @__ctrl.Text = "Competitor";
            // TextAlign Left places the caption to the left of the box instead of the usual right.
            @__ctrl.TextAlign = System.Web.UI.WebControls.TextAlign.Left;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.CheckBox __BuildControlChkIsNotChoice() {
            global::Anthem.CheckBox @__ctrl;
            @__ctrl = new global::Anthem.CheckBox();
            this.ChkIsNotChoice = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkIsNotChoice";
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            // This caption is the literal string IsNotChoice, shown as it stands.
            @__ctrl.Text = "IsNotChoice";
            @__ctrl.TextAlign = System.Web.UI.WebControls.TextAlign.Left;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel __BuildControlPnl1() {
            Panel @__ctrl;
            @__ctrl = new Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(375, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and the first row. Each following literal closes a cell or row and
            // opens the next, so the controls fall into rows in the order they are added.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            Label __ctrl1;
            __ctrl1 = this.__BuildControlLblProductCode();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            global::Anthem.TextBox __ctrl2;
            __ctrl2 = this.__BuildControlTxtProductCode();
            __parser.AddParsedSubObject(__ctrl2);
            // The red asterisk is fixed markup placed after the text box. It shows on every
            // render, whether or not the validator that follows has reported an error.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                "));
            RequiredFieldValidator __ctrl3;
            __ctrl3 = this.__BuildControlVal1();
            __parser.AddParsedSubObject(__ctrl3);
            // Each validator is added right after its text box's asterisk, so any error text it
            // renders appears in the same cell as its input.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n         <tr>\r\n             <td colspan=\"2\">\r\n                "));
            Label __ctrl4;
            __ctrl4 = this.__BuildControlLblProductLabel();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            global::Anthem.TextBox __ctrl5;
            __ctrl5 = this.__BuildControlTxtProductLabel();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"color: #ff0000\">*</span>\r\n                "));
            RequiredFieldValidator __ctrl6;
            __ctrl6 = this.__BuildControlVal2();
            __parser.AddParsedSubObject(__ctrl6);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             </td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            Label __ctrl7;
            __ctrl7 = this.__BuildControlLblChimical();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                 "));
            global::Anthem.DropDownList __ctrl8;
            __ctrl8 = this.__BuildControlDrpMolecule();
            __parser.AddParsedSubObject(__ctrl8);
            // The molecule and chemical lists sit one after another in one cell. With DrpChimical
            // hidden at first, the cell shows only the molecule list until code changes its
            // visibility.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            global::Anthem.DropDownList __ctrl9;
            __ctrl9 = this.__BuildControlDrpChimical();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            Label __ctrl10;
            __ctrl10 = this.__BuildControlLblLaboratory();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            global::Anthem.DropDownList __ctrl11;
            __ctrl11 = this.__BuildControlDrpLaboratory();
            __parser.AddParsedSubObject(__ctrl11);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n          <tr>\r\n            <td colspan=\"2\">\r\n                "));
            Label __ctrl12;
            __ctrl12 = this.__BuildControlLblTherapeuticClass1();
            __parser.AddParsedSubObject(__ctrl12);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            global::Anthem.DropDownList __ctrl13;
            __ctrl13 = this.__BuildControlDrpTherapeuticClass1();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            Label __ctrl14;
            __ctrl14 = this.__BuildControlLblTherapeuticClass2();
            __parser.AddParsedSubObject(__ctrl14);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                "));
            global::Anthem.DropDownList __ctrl15;
            __ctrl15 = this.__BuildControlDrpTherapeuticClass2();
            __parser.AddParsedSubObject(__ctrl15);
            // Both checkboxes get their own rows. The second row sets a fixed 19px height on its
            // cell.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\">\r\n                "));
            global::Anthem.CheckBox __ctrl16;
            __ctrl16 = this.__BuildControlChkCompetitor();
            __parser.AddParsedSubObject(__ctrl16);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td colspan=\"2\" style=\"height: 19px\">\r\n                "));
            global::Anthem.CheckBox __ctrl17;
            __ctrl17 = this.__BuildControlChkIsNotChoice();
            __parser.AddParsedSubObject(__ctrl17);
            // Closes the table, including one empty row, so the panel ends after the IsNotChoice
            // row.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n        </tr>\r\n    </table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblDetail() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            // ForeColor is set in code, so messages show red whatever the theme holds.
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            // Set visible on purpose. Code that hides it to clear a message must set Visible back
            // to true before showing the next one.
            @__ctrl.Visible = true;
            // At 270px it fits inside the 320px PnlDetail that holds it, leaving 50px for padding
            // and a scroll bar.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel __BuildControlPnlDetail() {
            Panel @__ctrl;
            @__ctrl = new Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Label __ctrl1;
            __ctrl1 = this.__BuildControlLblDetail();
            __parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel __BuildControlPnlNewProduct() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlNewProduct = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewProduct";
            // The panel is 300px high, while its children are 20px plus 375px plus the message
            // area. Overflow handling therefore depends on how the browser treats the fixed
            // height.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Newline literals between the three child panels affect only the HTML layout.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Panel __ctrl1;
            __ctrl1 = this.__BuildControlPanelEditMenu();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Panel __ctrl2;
            __ctrl2 = this.__BuildControlPnl1();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Panel __ctrl3;
            __ctrl3 = this.__BuildControlPnlDetail();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnReferencielSave() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnReferencielSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielSave_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private ImageButton __BuildControlImgBtnReferencielCancel() {
            ImageButton @__ctrl;
            @__ctrl = new ImageButton();
            this.ImgBtnReferencielCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnReferencielCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnReferencielCancel_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel __BuildControlPnlReferencielMenu() {
            Panel @__ctrl;
            @__ctrl = new Panel();
            this.PnlReferencielMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlReferencielMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            ImageButton __ctrl1;
            __ctrl1 = this.__BuildControlImgBtnReferencielSave();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            ImageButton __ctrl2;
            __ctrl2 = this.__BuildControlImgBtnReferencielCancel();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblTitle() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            // Bold is set to false explicitly, so the title renders non-bold even if the
            // LblStandard skin makes labels bold.
            @__ctrl.Font.Bold = false;
            @__ctrl.Text = "Title";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblLabel() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Font.Bold = true;
            // Caption for the single input of the second form. It starts as the word Label until
            // code changes it.
            @__ctrl.Text = "Label";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private TextBox __BuildControlTxtLabel() {
            TextBox @__ctrl;
            @__ctrl = new TextBox();
            this.TxtLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtLabel";
            // Allows 250 characters and is 260px wide, both larger than the product form's 220px
            // inputs.
            @__ctrl.MaxLength = 250;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel __BuildControlPnl() {
            Panel @__ctrl;
            @__ctrl = new Panel();
            this.Pnl = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(373, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table rows use cells 297px wide with top alignment. Together with the panel's
            // 320px width, this leaves 23px beside each cell.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"position: static; height: 102px\">\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                "));
            Label __ctrl1;
            __ctrl1 = this.__BuildControlLblTitle();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <td style=\"width: 297px;\" valign=\"top\">\r\n                    "));
            Label __ctrl2;
            __ctrl2 = this.__BuildControlLblLabel();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            TextBox __ctrl3;
            __ctrl3 = this.__BuildControlTxtLabel();
            __parser.AddParsedSubObject(__ctrl3);
            // A larger red asterisk follows the text box as fixed markup and closes the table.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\r\n                    </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Label __BuildControlLblDetailReferenciel() {
            Label @__ctrl;
            @__ctrl = new Label();
            this.LblDetailReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailReferenciel";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Panel __BuildControlPnlDetailReferenciel() {
            Panel @__ctrl;
            @__ctrl = new Panel();
            this.PnlDetailReferenciel = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailReferenciel";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n      "));
            Label __ctrl1;
            __ctrl1 = this.__BuildControlLblDetailReferenciel();
            __parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel __BuildControlPnlNewReferenciel() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlNewReferenciel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewReferenciel";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel);
            // Starts hidden. It does not render until code sets Visible to true, so at first only
            // PnlNewProduct shows.
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Indented whitespace literals separate the three child panels in the HTML output.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Panel __ctrl1;
            __ctrl1 = this.__BuildControlPnlReferencielMenu();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Panel __ctrl2;
            __ctrl2 = this.__BuildControlPnl();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Panel __ctrl3;
            __ctrl3 = this.__BuildControlPnlDetailReferenciel();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_productedit_ascx __ctrl) {
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlNewProduct();
            // Adding through the parser interface appends to this control's child collection. The
            // product panel therefore renders before the second panel, with two newlines between
            // them.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n"));
            global::Anthem.Panel __ctrl2;
            // The second panel is built after the whole product tree, so all product fields are
            // already set by the time its builders run.
            __ctrl2 = this.__BuildControlPnlNewReferenciel();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first, so the control is set up by the framework before
            // any child is added to it.
            base.FrameworkInitialize();
            // Builds the full tree once per instance. Without this call, every inherited control
            // field would stay null and no event would be wired.
            this.__BuildControlTree(this);
        }
    }
}
