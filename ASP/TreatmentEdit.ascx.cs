/*
 * Builds the TreatmentEdit user control's control tree in code. One outer panel holds three parts:
 * a menu bar of navigation, save and cancel image buttons; a scrolling edit area of label and
 * field rows; and a detail area with a red message label. Each builder method creates one control,
 * stores it in the matching base-class field, applies the page's stylesheet skin, sets its own
 * properties and wires any Click handler to a base-class method. Container builders call their
 * children's builders and add them, between literal markup, in render order. FrameworkInitialize
 * is the entry point: it points the control at a string resource read once per class, then builds
 * the tree from PanelEdit down.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Drawing;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Data.SqlTypes;
    using Anthem;
    using AnthemExtensions;
    
    
    /// <summary>
    /// Derives from the base class that declares the control fields assigned below and the click
    /// handlers wired below; this class only constructs and arranges the controls.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_treatmentedit_ascx : Modules.Commun.Controls.Modules_Parameters_Controls_TreatmentEdit {

        /// <summary>
        /// Static, so every instance in the application domain shares it: it stays false until the
        /// first constructor has read the string resource.
        /// </summary>
        private static bool @__initialized;

        /// <summary>
        /// Holds the string resource read by the first constructor. FrameworkInitialize passes it
        /// to SetStringResourcePointer so the resource-based literal in the edit panel can be cut
        /// out of it.
        /// </summary>
        private static object @__stringResource;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_treatmentedit_ascx() {
            // Records the app-relative path of the markup file; the control's template source
            // directory, used to resolve relative URLs, is derived from this path.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/TreatmentEdit.ascx";
            // Only the first instance pays for ReadStringResource; later instances skip this block
            // and reuse the static copy.
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
        }

        /// <summary>
        /// Creates the first navigation button. Like every builder here, it assigns the field
        /// before returning, so base-class code can reach the button through that field. The skin
        /// is applied before ID and Click are set, so any value set after ApplyStyleSheetSkin
        /// overrides what the skin supplied.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnDebut() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            // The handler is ImgBtnDebut_Click on the base class; an ImageClickEventHandler
            // receives ImageClickEventArgs carrying the click coordinates on the image.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Same pattern as the first button. The skin ID and the control ID differ here, so
        /// renaming one leaves the other unchanged.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrevPage() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            // SkinID is matched against the theme's skin names exactly as written, accented
            // character included.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Third navigation button, with matching skin and control IDs, wired to ImgBtnPrés_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnPrés() {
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
        /// Fourth navigation button, wired to ImgBtnSuiv_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSuiv() {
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
        /// Fifth navigation button; its skin name is spelled differently from its control ID, and
        /// only the skin name is used for theme lookup.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnNextPage() {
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
        /// Sixth and last navigation button, wired to ImgBtnFin_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnFin() {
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
        /// Save button of the menu bar. It uses a menu-specific skin rather than one named after
        /// the control, and is wired to ImgBtnSave_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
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
        /// Cancel button of the menu bar, wired to ImgBtnCancel_Click; it sits right after Save in
        /// the bar.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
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
        /// Builds the 320 by 20 pixel menu bar. The six navigation buttons come first, then a
        /// spaced gap, then Save and Cancel. Each AddParsedSubObject call sets both the child's
        /// index in Controls and its position in the rendered output.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            // The explicit 20 pixel height and 320 pixel width are set after the skin, so they
            // override any size the PnlMenu skin gives.
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor, the same route markup parsing takes, so
            // literals and controls keep the order they are added in here.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl1;
            @__ctrl1 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl3;
            @__ctrl3 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl5;
            @__ctrl5 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl6);
            // The three &nbsp; entities render the visible gap that separates the navigation group
            // from the Save/Cancel pair.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("    \r\n\r\n  &nbsp; &nbsp; &nbsp;\r\n\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl7;
            @__ctrl7 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl8;
            @__ctrl8 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the treatment label field. Font.Bold is set after the LblStandard skin
        /// is applied, so it wins over any weight the skin sets.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblTretmentLabel() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTretmentLabel = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Bold = true;
            @__ctrl.ID = "LblTretmentLabel";
            // Placeholder text; the caption reads "Label" unless base-class code replaces it.
            @__ctrl.Text = "Label";
            return @__ctrl;
        }

        /// <summary>
        /// Text box for the treatment label, 200 pixels wide, placed under its caption in the first
        /// table row.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtTretmentLabel() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtTretmentLabel = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtTretmentLabel";
            // Rendered disabled. Browsers do not post the values of disabled inputs, so the box
            // only displays a value unless server code enables it.
            @__ctrl.Enabled = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(200, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the theme field; same skin and bold override as the first caption.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblTheme() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblTheme = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Bold = true;
            @__ctrl.ID = "LblTheme";
            @__ctrl.Text = "Theme";
            return @__ctrl;
        }

        /// <summary>
        /// Theme text box, disabled and 200 pixels wide like the treatment label box, so it too is
        /// display-only while disabled.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtTheme() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtTheme = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtTheme";
            @__ctrl.Enabled = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(200, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the default-view drop-down in the third row.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblDefaultView() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDefaultView = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Bold = true;
            @__ctrl.ID = "LblDefaultView";
            @__ctrl.Text = "Default";
            return @__ctrl;
        }

        /// <summary>
        /// The drop-down is built empty. No items are added here, so it shows no choices until
        /// items are added or bound from server code.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DropDownList @__BuildControlDrpDefaultView() {
            global::System.Web.UI.WebControls.DropDownList @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.DropDownList();
            this.DrpDefaultView = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpDefaultView";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(200, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Caption for the image row. With Visible false it renders nothing; the upload box, upload
        /// button and image-list panel in the same area are also hidden at build time.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblBarreColor() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblBarreColor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBarreColor";
            @__ctrl.Visible = false;
            @__ctrl.Text = "Image";
            return @__ctrl;
        }

        /// <summary>
        /// Text box beside the upload button. It has no SkinID, so ApplyStyleSheetSkin can only
        /// apply a default TextBox skin, if the theme defines one.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.TextBox @__BuildControlTxtFileUpload() {
            global::System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.TextBox();
            this.TxtFileUpload = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFileUpload";
            // With ReadOnly set, the browser cannot edit the box and the TextBox does not take
            // posted changes into Text, so its value changes only from server code.
            @__ctrl.ReadOnly = true;
            @__ctrl.Visible = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(130, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// A plain Button rather than an ImageButton, so its handler is an EventHandler with no
        /// click coordinates. It is 70 by 23 pixels and hidden like the box beside it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Button @__BuildControlImgFileUpload() {
            global::System.Web.UI.WebControls.Button @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Button();
            this.ImgFileUpload = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgFileUpload";
            @__ctrl.Visible = false;
            @__ctrl.Text = "Upload";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(23, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(70, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Click += new global::System.EventHandler(this.ImgFileUpload_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Name label for one DataList row. TemplateControl is set to this control so the binding
        /// handler below, an instance method here, is the one bound. The ID repeats in every row;
        /// this works because each DataListItem is its own naming container.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControl__control3() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(45, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ID = "LabelFileName";
            // DataBinding fires during the DataList's DataBind, once per created row.
            @__ctrl.DataBinding += new global::System.EventHandler(this.__DataBinding__control3);
            return @__ctrl;
        }

        /// <summary>
        /// Reads DataItem.Name from the row's DataListItem via DataBinder.Eval, which resolves the
        /// property by reflection. Convert.ToString formats it with the current culture and turns a
        /// null into an empty string. For an item whose Name is "a.png", the label shows a.png. The
        /// cast to DataListItem means this handler works only for controls inside a DataList item.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public void __DataBinding__control3(object sender, System.EventArgs e) {
            global::System.Web.UI.WebControls.Label Target = ((global::System.Web.UI.WebControls.Label)(sender));
            global::System.Web.UI.WebControls.DataListItem Container = ((global::System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(global::System.Web.UI.DataBinder.Eval(Container, "DataItem.Name"), global::System.Globalization.CultureInfo.CurrentCulture);
        }

        /// <summary>
        /// Second part of each row: a 30 by 30 pixel image button whose picture and extra attribute
        /// are filled by the binding handler below. No click handler is wired to it here.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ImageButton @__BuildControl__control4() {
            global::System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "HyperLinkImage";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(30, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(30, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.DataBinding += new global::System.EventHandler(this.__DataBinding__control4);
            return @__ctrl;
        }

        /// <summary>
        /// Sets ImageUrl from the row item's FullName. It then writes the item's Name into an extra
        /// attribute through IAttributeAccessor; because SetAttribute bypasses properties, the
        /// attribute is rendered under exactly the name given in the call.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public void __DataBinding__control4(object sender, System.EventArgs e) {
            global::System.Web.UI.WebControls.ImageButton Target = ((global::System.Web.UI.WebControls.ImageButton)(sender));
            global::System.Web.UI.WebControls.DataListItem Container = ((global::System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.ImageUrl = System.Convert.ToString(global::System.Web.UI.DataBinder.Eval(Container, "DataItem.FullName"), global::System.Globalization.CultureInfo.CurrentCulture);
            ((System.Web.UI.IAttributeAccessor)(Target)).SetAttribute("TooltTip", System.Convert.ToString(global::System.Web.UI.DataBinder.Eval(Container, "DataItem.Name"), global::System.Globalization.CultureInfo.CurrentCulture));
        }

        /// <summary>
        /// Item template body. CompiledTemplateBuilder calls it once per DataList row with that
        /// row's container, adding the name label and the image button between whitespace literals.
        /// Fresh controls are created on every call, so no two rows share a control instance.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(global::System.Web.UI.Control @__ctrl) {
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            global::System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.__BuildControl__control3();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                         "));
            global::System.Web.UI.WebControls.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControl__control4();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
        }

        /// <summary>
        /// Builds the image list. None of its template controls is stored in a field, so per-row
        /// access has to go through each item's own Controls.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.DataList @__BuildControllstData() {
            global::System.Web.UI.WebControls.DataList @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.DataList();
            this.lstData = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // The template wraps the method itself; nothing in it runs until the DataList creates
            // items, for example when it is bound.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(this.@__BuildControl__control2);
            @__ctrl.ID = "lstData";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Lays items out in up to three columns; with 7 items the list needs ceil(7/3) = 3
            // rows of cells.
            @__ctrl.RepeatColumns = 3;
            return @__ctrl;
        }

        /// <summary>
        /// Hidden 100 by 100 pixel panel around the image list. While it is invisible, the DataList
        /// inside renders nothing even after it has been bound.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlBarreList() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlBarreList = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBarreList";
            @__ctrl.Visible = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(100, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                     "));
            global::System.Web.UI.WebControls.DataList @__ctrl1;
            @__ctrl1 = this.@__BuildControllstData();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 320 by 370 pixel edit area. ScrollBars.Auto makes content taller than 370
        /// pixels scroll inside the panel instead of stretching the page. The layout is an HTML
        /// table split across the resource literal and the literal strings between fields, so
        /// opening and closing tags must stay balanced across all pieces when a row is added or
        /// removed.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlEditTreatment() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlEditTreatment = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlEditTreatment";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(370, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Cuts a literal of size 291 starting at offset 644 out of the string resource set in
            // FrameworkInitialize; true marks that stretch as ASCII-only. If the resource changes,
            // these two numbers must change with it, or the markup is cut at the wrong place.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(644, 291, true));
            global::System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblTretmentLabel();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            global::System.Web.UI.WebControls.TextBox @__ctrl2;
            @__ctrl2 = this.@__BuildControlTxtTretmentLabel();
            @__parser.AddParsedSubObject(@__ctrl2);
            // After the field, writes a red asterisk, closes the cell and row, and opens the next
            // row's cell. The same string follows the theme box, so each label and field pair sits
            // in its own 276 by 34 pixel cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 11pt; color: red\">*</span>\r\n                            </td>\r\n                    </" +
                        "tr>\r\n                     <tr>\r\n                        <td style=\"width: 276px; height" +
                        ": 34px\">\r\n                            "));
            global::System.Web.UI.WebControls.Label @__ctrl3;
            @__ctrl3 = this.@__BuildControlLblTheme();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            global::System.Web.UI.WebControls.TextBox @__ctrl4;
            @__ctrl4 = this.@__BuildControlTxtTheme();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 11pt; color: red\">*</span>\r\n                            </td>\r\n                    </" +
                        "tr>\r\n                     <tr>\r\n                        <td style=\"width: 276px; height" +
                        ": 34px\">\r\n                            "));
            global::System.Web.UI.WebControls.Label @__ctrl5;
            @__ctrl5 = this.@__BuildControlLblDefaultView();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            global::System.Web.UI.WebControls.DropDownList @__ctrl6;
            @__ctrl6 = this.@__BuildControlDrpDefaultView();
            @__parser.AddParsedSubObject(@__ctrl6);
            // Same row break after the drop-down; the next row holds the hidden image caption,
            // upload box and upload button.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 11pt; color: red\">*</span>\r\n                            </td>\r\n                    </" +
                        "tr>\r\n                    <tr>\r\n                     <td style=\"width: 276px; height" +
                        ": 34px\">\r\n                            "));
            global::System.Web.UI.WebControls.Label @__ctrl7;
            @__ctrl7 = this.@__BuildControlLblBarreColor();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            global::System.Web.UI.WebControls.TextBox @__ctrl8;
            @__ctrl8 = this.@__BuildControlTxtFileUpload();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            global::System.Web.UI.WebControls.Button @__ctrl9;
            @__ctrl9 = this.@__BuildControlImgFileUpload();
            @__parser.AddParsedSubObject(@__ctrl9);
            // Closes the upload row and opens a row whose cell holds the image-list panel after a
            // line break.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                     </td>\r\n                     </tr>  \r\n              " +
                        "       <tr>\r\n                     <td style=\"width: 276px; height: 34px\">\r\n    " +
                        "                 <br />\r\n                     "));
            global::System.Web.UI.WebControls.Panel @__ctrl10;
            @__ctrl10 = this.@__BuildControlPnlBarreList();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the last row, then two nested tables and the outer cell and row between them,
            // so the table's closing markup ends inside this panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                    </tr>  \r\n         " +
                        "       </table>\r\n                </td>\r\n           \r\n        </tr>\r\n    </" +
                        "table>\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Red, 11 pixel Verdana message label, 270 pixels wide. Being visible, it renders whenever
        /// its panel does, showing nothing while Text is empty.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(270, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Detail area holding only LblDetail. Its width is fixed at 320 pixels but no height is
        /// set, and scrollbars appear automatically if the content overflows.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = global::System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            global::System.Web.UI.WebControls.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }

        /// <summary>
        /// Root panel that stacks the menu bar, the edit area and the detail area in that order;
        /// each child is 320 pixels wide, the same as this panel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPanelEdit() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PanelEdit = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEdit";
            @__ctrl.Visible = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(320, global::System.Web.UI.WebControls.UnitType.Pixel);
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPanelEditMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlEditTreatment();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Attaches the root panel and a trailing newline literal directly to this user control;
        /// every other control hangs somewhere under PanelEdit.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(ASP.modules_commun_controls_treatmentedit_ascx @__ctrl) {
            global::System.Web.UI.WebControls.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPanelEdit();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// Called by the framework to build the control's contents. The string resource pointer
        /// must be set before the tree is built, because the edit panel's resource-based literal
        /// reads from it while being created.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
