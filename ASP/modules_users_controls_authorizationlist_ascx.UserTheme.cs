/*
 * Builds the server-side control trees of two user controls and holds the code-behind of the
 * theme-options control. For each control, the constructor reads a shared string resource once per
 * type. FrameworkInitialize points the control at that resource and then builds the tree. Each
 * builder method creates one child, stores it in its field, applies the page's skin, sets its
 * properties and wires its events, while container builders interleave literal HTML between
 * children. In the theme control, the first load fills and colours the theme list and builds an
 * options menu. Picking a theme saves it and redirects, and menu commands open popup windows by
 * writing script.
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
    
    
    /// <summary>
    /// Builds the authorization list layout: a 785px toolbar panel, three captioned multi-select
    /// lists, a red detail label and a hidden grid. The click and selection handlers wired here
    /// live in the base class.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_authorizationlist_ascx : Modules.Users.Controls.Modules_Users_Controls_AuthorizationList {
        
        /// <summary>
        /// Static, so it is shared by every instance of this type; it is set after the first
        /// constructor has loaded the string resource.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the string resource read once and reused by every instance; FrameworkInitialize
        /// hands it to SetStringResourcePointer before any resource-based literal is created.
        /// </summary>
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_authorizationlist_ascx() {
            // Lets relative URLs inside the control resolve against the control's own folder
            // rather than the hosting page's folder.
            AppRelativeVirtualPath = @"~/Modules/Users/Controls/AuthorizationList.ascx";
            // Only the first instance pays for ReadStringResource; later instances find the flag
            // set and reuse the cached object.
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // Stores the new button in the inherited field so the base class's handlers can reach
            // it once the tree is built.
            this.ImgBtnExport = @__ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, because the skin is looked up by
            // that ID when it is applied.
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // Set after the skin is applied, so this 20px height overrides any height the
            // "ImgBtnExport" skin supplies.
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
            // A click posts back and runs ImgBtnExport_Click on the server.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnDesabled() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // The three mode buttons built next all follow the export button's pattern: skin by
            // ID, then click wiring, with no explicit size, so their look comes entirely from the
            // skin.
            this.ImgBtnDesabled = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDesabled";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDesabled";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnDesabled_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnUpdated() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnUpdated = @__ctrl;
            @__ctrl.SkinID = "ImgBtnUpdated";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnUpdated";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnUpdated_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnVisu() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnVisu = @__ctrl;
            @__ctrl.SkinID = "ImgBtnVisu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnVisu";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnVisu_Click);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblModule() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblModule = @__ctrl;
            // The font size, face, white colour and bold weight are set after the "LblStandard"
            // skin is applied, so they override whatever that skin sets for this label.
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModule";
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.ForeColor = global::System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Module";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DropDownList @__BuildControlDrpModule() {
            global::Anthem.DropDownList @__ctrl;
            @__ctrl = new global::Anthem.DropDownList();
            this.DrpModule = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpModule";
            // AutoCallBack makes a selection change raise an Anthem callback without a full
            // postback, and AutoUpdateAfterCallBack re-renders the list afterwards so server-side
            // changes reach the browser.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(150, global::System.Web.UI.WebControls.UnitType.Pixel);
            // The selection change is handled by DrpModule_SelectedIndexChanged.
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.DrpModule_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::skmMenu.Menu @__BuildControlMAuthorizations() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MAuthorizations = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin applies only the theme's default skin for
            // this menu type, if there is one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MAuthorizations";
            // Menu item clicks are routed to MAuthorizations_MenuItemClick.
            @__ctrl.MenuItemClick += new global::skmMenu.MenuItemClickedEventHandler(this.MAuthorizations_MenuItemClick);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlAuthorization() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlAuthorization = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlAuthorization";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(25, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(785, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor in markup order, and that order is the
            // order they render in, so literal text and controls must alternate exactly as shown.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens a four-cell table whose first cell, 250px wide, holds only the export button.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 785px;h" +
                        "eight: 20px;\">\r\n    <tr>\r\n        <td style=\"width: 250px; height: 20px;\" v" +
                        "align=\"middle\">\r\n            "));
            global::Anthem.ImageButton @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 100px; height: 20px\" >\r\n          " +
                        "  "));
            // The second cell, 100px wide, holds the three mode buttons side by side, separated
            // only by whitespace literals.
            global::Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnDesabled();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl3 = this.__BuildControlImgBtnUpdated();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n            "));
            global::Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnVisu();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("</td>\r\n        <td style=\"width: 235px; height: 20px;\">\r\n        "));
            // The third cell, 235px wide, pairs the "Module" caption with the module drop-down.
            global::Anthem.Label @__ctrl5 = this.__BuildControlLblModule();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        "));
            global::Anthem.DropDownList @__ctrl6 = this.__BuildControlDrpModule();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"top\" align=\"right\" style=\"height: 20" +
                        "px;\">\r\n         "));
            // The last cell is right-aligned and top-aligned and holds the authorization menu. The
            // literal after it closes the cell, row and table opened above.
            global::skmMenu.Menu @__ctrl7 = this.__BuildControlMAuthorizations();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl(@"           
        </td>
    </tr>
</table>
"));
            // Returns the panel with all its children already attached; the caller adds it as the
            // control's first child.
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDesabledTreatment() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDesabledTreatment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDesabledTreatment";
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Bold = true;
            // A fixed caption; unlike the toolbar label it keeps the skin's text colour, since no
            // ForeColor is set.
            @__ctrl.Text = "Mode désactivés";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControlLstDesabledTreatment() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstDesabledTreatment = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstDesabledTreatment";
            // AutoCallBack sends each selection change to the server as a callback, but no
            // SelectedIndexChanged handler is wired here.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(250, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(195, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Multiple selection lets several items be highlighted at once; each list is 250px
            // tall.
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblUpdatedTreatment() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblUpdatedTreatment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUpdatedTreatment";
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Mode Mise à jour";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControlLstUpdatedTreatment() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstUpdatedTreatment = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstUpdatedTreatment";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(250, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(195, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblVisuTreatment() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblVisuTreatment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblVisuTreatment";
            @__ctrl.Font.Size = new global::System.Web.UI.WebControls.FontUnit(new global::System.Web.UI.WebControls.Unit(11, global::System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Mode visualisation";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControlLstVisuTreatment() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.LstVisuTreatment = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstVisuTreatment";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(250, global::System.Web.UI.WebControls.UnitType.Pixel);
            // At 184px this list is narrower than the other two, which are 195px. It fits the
            // 187px cell it sits in, while the 195px lists sit in the 200px cell.
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(184, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = global::System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDetail() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            // Starts empty and red; AutoUpdateAfterCallBack re-renders it after each callback, so
            // text set during a callback shows without a full page reload.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ForeColor = global::System.Drawing.Color.Red;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(70, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control3() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            // Binds the column to the TreatmentLabel field of each data item; the same name also
            // serves as the sort key and header text.
            @__ctrl.DataField = "TreatmentLabel";
            @__ctrl.SortExpression = "TreatmentLabel";
            @__ctrl.HeaderText = "TreatmentLabel";
            this.@__BuildControl__control4(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control6(global::System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(70, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.BoundField @__BuildControl__control5() {
            global::System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "AuthorizationLabel";
            @__ctrl.SortExpression = "AuthorizationLabel";
            @__ctrl.HeaderText = "AuthorizationLabel";
            this.@__BuildControl__control6(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(global::System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            // The columns are added in this order, so TreatmentLabel renders left of
            // AuthorizationLabel.
            global::System.Web.UI.WebControls.BoundField @__ctrl1 = this.@__BuildControl__control3();
            @__ctrl.Add(@__ctrl1);
            global::System.Web.UI.WebControls.BoundField @__ctrl2 = this.@__BuildControl__control5();
            @__ctrl.Add(@__ctrl2);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.GridView @__BuildControlGvAuthorization() {
            global::AnthemExtensions.GridView @__ctrl;
            @__ctrl = new global::AnthemExtensions.GridView();
            this.GvAuthorization = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GvAuthorization";
            // Hidden from the start; the grid renders nothing until some code sets Visible to
            // true.
            @__ctrl.Visible = false;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(140, global::System.Web.UI.WebControls.UnitType.Pixel);
            // With auto-generation off, only the two bound columns added below appear, whatever
            // other fields the data source has.
            @__ctrl.AutoGenerateColumns = false;
            this.@__BuildControl__control2(@__ctrl.Columns);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_users_controls_authorizationlist_ascx @__ctrl) {
            // Assembles the control's top level in render order: toolbar panel, resource text, the
            // three caption-and-list pairs in their cells, the detail label, and the grid last.
            global::Anthem.Panel @__ctrl1 = this.__BuildControlPnlAuthorization();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // This literal's text is taken from the string resource cached in the constructor, not
            // from an inline string. It is the only literal between the toolbar panel and the
            // first caption.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(1013, 394, true));
            global::Anthem.Label @__ctrl2 = this.__BuildControlLblDesabledTreatment();
            @__parser.AddParsedSubObject(@__ctrl2);
            // A line break puts each list below its caption in the same cell.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n          "));
            global::Anthem.ListBox @__ctrl3 = this.__BuildControlLstDesabledTreatment();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n          </td>\r\n          <td Height=\"400px\" valign=\"middle\" align" +
                        "=\"center\" style=\"width: 200px\">\r\n          "));
            global::Anthem.Label @__ctrl4 = this.__BuildControlLblUpdatedTreatment();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n          "));
            global::Anthem.ListBox @__ctrl5 = this.__BuildControlLstUpdatedTreatment();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n          </td>\r\n          <td Height=\"400px\" valign=\"middle\" align" +
                        "=\"center\" style=\"width: 187px\">\r\n          "));
            global::Anthem.Label @__ctrl6 = this.__BuildControlLblVisuTreatment();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("<br />\r\n          "));
            global::Anthem.ListBox @__ctrl7 = this.__BuildControlLstVisuTreatment();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the last list's cell, the row and the table before the detail label is placed
            // under it.
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n          </td>\r\n        </tr>\r\n    </table>\r\n   "));
            global::Anthem.Label @__ctrl8 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            global::AnthemExtensions.GridView @__ctrl9 = this.__BuildControlGvAuthorization();
            // The grid is added after the closing div literal, so it renders outside that block.
            @__parser.AddParsedSubObject(@__ctrl9);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first. The resource pointer must then be set before
            // __BuildControlTree, because CreateResourceBasedLiteralControl reads from it.
            base.FrameworkInitialize();
            SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
namespace Modules.Users.Controls {
    /// <summary>
    /// Lets the signed-in user pick a display theme. The theme is stored both in the profile and in
    /// the user record, and an options menu opens the theme, language and password popups.
    /// </summary>
    public class Modules_Users_Controls_UserTheme : System.Web.UI.UserControl {
        
        protected skmMenu.Menu MnuOption;
        
        protected System.Web.UI.WebControls.Panel PnlMenu;
        
        protected System.Web.UI.WebControls.ListBox LstTheme;
        
        protected System.Web.UI.WebControls.Panel PnlTheme;
        
        /// <summary>
        /// Hides the base Profile with a typed version, so Theme and Culture can be read and
        /// written directly; the cast assumes Context.Profile is a ProfileCommon.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Hides the base ApplicationInstance with one cast to the application's global_asax type.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// The first request fills and selects the list and builds the menu. Postbacks skip all of
        /// this and rely on view state to keep the list items and the selection.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            if ((IsPostBack == false)) {
                // Written straight to the response before the page renders. The script reloads the
                // window that opened this one by assigning its own location back to it.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                // The list must be filled before SelectedValue is set, since the value is matched
                // against existing items. A Profile.Theme that matches no item makes the setter
                // throw.
                this.FillLst();
                this.LstTheme.SelectedValue = this.Profile.Theme;
                FillMenu();
                // Runs last because it reads the selection made just above.
                this.SetBackColorLst();
            }
        }
        
        /// <summary>
        /// Builds a one-level menu: a single root item shown as a down-arrow image, with three
        /// sub-items whose command names "0", "1" and "2" are the values MnuOption_MenuItemClick
        /// tests.
        /// </summary>
        private void FillMenu() {
            Objects.Commun.Commun.SetStyleMnuCmd(this.MnuOption);
            // The image URL is rooted at the session's site path; for example, SitePath "app"
            // gives "/app/Images/img_mn_down.gif". A missing SitePath session entry throws here.
            this.MnuOption.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", ("/" 
                            + (Session["SitePath"].ToString() + "/Images/img_mn_down.gif"))));
            // Items[0] is the root item just added, since the menu is only filled on the first
            // load.
            this.MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionTheme, "0"));
            this.MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.UserOption_MnuOptionLanguage, "1"));
            this.MnuOption.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Users.User_LblChangePassword, "2"));
        }
        
        /// <summary>
        /// Maps the command names "0", "1" and "2" to the same integers. It records the choice in
        /// session under "UserOptionNumControl" and opens the matching popup; any other command,
        /// such as the root item's empty one, does nothing.
        /// </summary>
        protected void MnuOption_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
            string cmd;
            cmd = e.CommandName;
            if ((cmd == "0")) {
                Session["UserOptionNumControl"] = 0;
                this.ChekPanel(0);
            }
            else {
                if ((cmd == "1")) {
                    Session["UserOptionNumControl"] = 1;
                    this.ChekPanel(1);
                }
                else {
                    if ((cmd == "2")) {
                        Session["UserOptionNumControl"] = 2;
                        this.ChekPanel(2);
                    }
                }
            }
        }
        
        /// <summary>
        /// Tints the list background by theme code: "BLUE" gives #00adef, "GREEN" gives #b8d7b1 and
        /// "CREME" gives #D6A34D. Any other code leaves the colour as it was.
        /// </summary>
        private void SetBackColorLst() {
            // SelectedValue is empty when nothing is selected; the check keeps SelectedItem from
            // being read when it is null.
            if ((this.LstTheme.SelectedValue != "")) {
                string cmd;
                cmd = this.LstTheme.SelectedItem.Value;
                if ((cmd == "BLUE")) {
                    this.LstTheme.BackColor = System.Drawing.Color.FromName("#00adef");
                }
                else {
                    if ((cmd == "GREEN")) {
                        this.LstTheme.BackColor = System.Drawing.Color.FromName("#b8d7b1");
                    }
                    else {
                        if ((cmd == "CREME")) {
                            this.LstTheme.BackColor = System.Drawing.Color.FromName("#D6A34D");
                        }
                    }
                }
            }
        }
        
        /// <summary>
        /// Saves the newly selected theme and reloads the page. AutoPostBack on the list makes this
        /// run as soon as the user clicks a different item.
        /// </summary>
        protected void LstTheme_SelectedIndexChanged(object sender, System.EventArgs e) {
            Objects.Users.User oUserProvStruct;
            oUserProvStruct = new Objects.Users.User();
            // Loads the current user's record by user name in the profile's culture; the result
            // replaces the empty User created just above.
            oUserProvStruct = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, this.Profile.Culture);
            // The theme is written to the profile and to the user record, and the record is saved
            // with the "Update" command, so both stores hold the same code.
            this.Profile.Theme = this.LstTheme.SelectedValue;
            oUserProvStruct.ThemeCode = this.LstTheme.SelectedValue;
            BLL.UserManager.UsersUpdate("Update", oUserProvStruct);
            this.SetBackColorLst();
            // The redirect makes the browser issue a fresh GET, so IsPostBack is false on the next
            // request and the first-load branch of Page_Load runs again wherever this control is
            // hosted.
            Response.Redirect(("/" 
                            + (Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserTheme.aspx")));
        }
        
        /// <summary>
        /// Fills the list from the "THEME" list in the profile's culture and then sorts it, so the
        /// item order does not depend on the order FillLst returns.
        /// </summary>
        private void FillLst() {
            Objects.Commun.Commun.FillLst("THEME", this.LstTheme, this.Profile.Culture);
            Objects.Commun.Commun.SortLst(this.LstTheme, true);
        }
        
        /// <summary>
        /// Writes a script that opens a 347x176 window at 300,250 with toolbars, scrollbars and
        /// resizing off. Index 0 opens the theme page, 1 the language page and 2 the password page;
        /// other values write nothing.
        /// </summary>
        private void ChekPanel(int index) {
            int Periode = index;
            switch (Periode) {
                case 0:
                    // Every case reuses the window name 'Option', so the browser loads each page
                    // into the same popup instead of opening a new one each time.
                    Response.Write(("<body><script>gobjWin=window.open(\"/" 
                                    + (Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserTheme.aspx\",\'Option\',\'left=300,top=250,width=347,height=176,toolbar=0,status=0,direc" +
                                        "tories=0,menubar=0,location=0,scrollbars=0,resizable=0\');</script></body>")));
                    break;
                case 1:
                    Response.Write(("<body><script>gobjWin=window.open(\"/" 
                                    + (Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserLanlguage.aspx\",\'Option\',\'left=300,top=250,width=347," +
                                        "height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,r" +
                                        "esizable=0\');</script></body>")));
                    break;
                case 2:
                    Response.Write(("<body><script>gobjWin=window.open(\"/" 
                                    + (Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserChangePassword.aspx\",\'Option\',\'left=300,top=250,wid" +
                                        "th=347,height=176,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollba" +
                                        "rs=0,resizable=0\');</script></body>")));
                    break;
            }
        }
    }
}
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
    
    
    /// <summary>
    /// Builds the theme control's tree: a right-aligned 345x20 menu panel above a centred 345x150
    /// panel that holds the theme list.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_usertheme_ascx : Modules.Users.Controls.Modules_Users_Controls_UserTheme {
        
        /// <summary>
        /// Shared by all instances of this type, as in the authorization list: the first
        /// constructor loads the string resource and sets this flag.
        /// </summary>
        private static bool @__initialized;
        
        private static object @__stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_usertheme_ascx() {
            // Relative URLs inside the control resolve against the UserTheme.ascx folder.
            AppRelativeVirtualPath = @"~/Modules/Users/Controls/UserTheme.ascx";
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::skmMenu.Menu @__BuildControlMnuOption() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            // Assigns the inherited MnuOption field that FillMenu fills and that the click handler
            // depends on.
            this.MnuOption = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuOption";
            // Menu item clicks post back to MnuOption_MenuItemClick, which opens the option
            // popups.
            @__ctrl.MenuItemClick += new global::skmMenu.MenuItemClickedEventHandler(this.MnuOption_MenuItemClick);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlMenu() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(345, global::System.Web.UI.WebControls.UnitType.Pixel);
            // Right alignment pushes the single menu image to the right edge of the 345px strip.
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Right;
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n    "));
            global::skmMenu.Menu @__ctrl1 = this.__BuildControlMnuOption();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl(@"
   
"));
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ListBox @__BuildControlLstTheme() {
            global::System.Web.UI.WebControls.ListBox @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ListBox();
            this.LstTheme = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstTheme";
            // AutoPostBack submits the page as soon as the selection changes, which is what
            // triggers LstTheme_SelectedIndexChanged.
            @__ctrl.AutoPostBack = true;
            // The 100% height and width make the list fill its parent panel, which is 345 by 150
            // pixels.
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(100, global::System.Web.UI.WebControls.UnitType.Percentage);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(100, global::System.Web.UI.WebControls.UnitType.Percentage);
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.LstTheme_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.Panel @__BuildControlPnlTheme() {
            global::System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Panel();
            this.PnlTheme = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlTheme";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(150, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(345, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Center;
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.ListBox @__ctrl1 = this.__BuildControlLstTheme();
            @__parser.AddParsedSubObject(@__ctrl1);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_users_controls_usertheme_ascx @__ctrl) {
            // Only two panels are added at the top level, menu first, so the menu strip renders
            // above the theme list.
            global::System.Web.UI.WebControls.Panel @__ctrl1 = this.__BuildControlPnlMenu();
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new global::System.Web.UI.LiteralControl("\r\n\r\n"));
            global::System.Web.UI.WebControls.Panel @__ctrl2 = this.__BuildControlPnlTheme();
            @__parser.AddParsedSubObject(@__ctrl2);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The resource pointer is set before the tree is built, in the same order as in the
            // authorization list.
            SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
