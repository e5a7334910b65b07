/*
 * Builds the whole control tree of a list user control whose fields and event handlers live in the
 * Modules_Parameters_Controls_InterveningList base class. Each builder method creates one control,
 * stores it in the matching base field, applies the page's style sheet skin, sets its ID and hooks
 * a base-class handler. Three blocks are composed in order: a menu panel of image buttons, labels
 * and a menu; a filter row of text boxes, each followed by a filter button; and a sortable, paged
 * grid. FrameworkInitialize builds the tree once per instance, after the constructor has cached
 * the shared string resource.
 */
namespace ASP {
    using System;
    using System.Drawing;
    using System.Web;
    using System.Web.Profile;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using Anthem;
    using AnthemExtensions;
    
    
    /// <summary>
    /// Adds no behaviour of its own, only markup, control properties and event wiring. Every field
    /// it assigns (ImgBtnExport, GVIntervening and the rest) and every handler it subscribes is
    /// declared in the base class, so renaming one there means changing the matching reference
    /// here.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_interveninglist_ascx : Modules.Commun.Controls.Modules_Parameters_Controls_InterveningList {
        
        /// <summary>
        /// Shared by all instances of this control. It turns true after the first constructor has
        /// read the string resource, so later instances skip the read.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Resource object read by the first constructor and handed to SetStringResourcePointer in
        /// FrameworkInitialize for every instance. It is null until a constructor has read it.
        /// </summary>
        private static object @__stringResource;
        
        /// <summary>
        /// DebuggerNonUserCode makes the debugger step over this constructor and the builder
        /// methods below when only user code is being debugged. The constructor records the
        /// control's virtual path and fills the static resource cache on first use.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_interveninglist_ascx() {
            // Relative URLs inside the control, such as those passed to ResolveUrl, are resolved
            // against this app-relative path.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/InterveningList.ascx";
            // The flag is set only after ReadStringResource returns, so if the read throws, the
            // flag stays false and the next instance tries again.
            if ((modules_commun_controls_interveninglist_ascx.@__initialized == false)) {
                modules_commun_controls_interveninglist_ascx.@__stringResource = this.ReadStringResource();
                modules_commun_controls_interveninglist_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the export button. The same steps repeat for every named control below: create
        /// it, publish it to the base field so handlers there can reach it, set SkinID, apply the
        /// skin, set ID and wire events.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            // Published to the base field before any property is set, so the base class holds the
            // same instance that ends up in the tree.
            base.ImgBtnExport = @__ctrl;
            // SkinID is set before ApplyStyleSheetSkin because that call picks the skin entry that
            // matches the SkinID current at the moment of the call.
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // ImgBtnExport_Click in the base class runs when this button is clicked.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnPrevPage = @__ctrl;
            // The skin ID differs from the control ID: the skin entry is "ImgBtnPagePrés" while
            // the control is "ImgBtnPrevPage", so renaming one does not rename the other.
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnNextPage = @__ctrl;
            // The skin ID is written "ImgBtnPAgeSuiv" and is not derived from the control ID
            // "ImgBtnNextPage", so the two strings are kept up separately.
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            base.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            // With AutoUpdateAfterCallBack on, Anthem re-renders this label after every callback,
            // so text set on the server during a callback reaches the browser without a full
            // postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            base.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Text = "";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            base.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("10px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu @__BuildControlMIntervening() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            base.MIntervening = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MIntervening";
            // Item clicks go to MIntervening_MenuItemClick in the base class. No menu items are
            // declared in this tree.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MIntervening_MenuItemClick);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPanelMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            base.PanelMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelMenu";
            // 982px matches the inline table width in the literal below and the width of the
            // scrolling div1, so the bar spans the visible width of the grid area.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("982px", System.Globalization.CultureInfo.InvariantCulture);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the layout table. The first cell is fixed at 250px and is vertically centered
            // for the button row.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 982px" +
                        "; height: 22px;\">\r\n        <tr>\r\n            <td style=\"width: 250px; height: 22px;\" valig" +
                        "n=\"middle\">\r\n                "));
            Anthem.ImageButton @__ctrl1;
            // Each child builder both returns the control and stores it in the base field, so the
            // panel and the base class refer to the same instance.
            @__ctrl1 = this.@__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl5;
            @__ctrl5 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.ImageButton @__ctrl7;
            @__ctrl7 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the button cell and opens the left-aligned label cell. That cell has no width
            // of its own and takes what the 250px and 8px cells leave of the table: 982 - 250 - 8
            // = 724px.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"height: 22px;\" valign=\"top\" align=\"le" +
                        "ft\">\r\n                "));
            Anthem.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            Anthem.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the label cell and opens the 8px, top-aligned cell that holds the menu.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td valign=\"top\" style=\"width: 8px; height: " +
                        "22px;\">\r\n                "));
            skmMenu.Menu @__ctrl11;
            @__ctrl11 = this.@__BuildControlMIntervening();
            @__parser.AddParsedSubObject(@__ctrl11);
            // Closes the row and the table. The returned panel becomes the first child of the user
            // control.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterName() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterName";
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("338px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            // Every filter button, ImgBtnFilter1 through ImgBtnFilter9, subscribes to this same
            // ImgBtnFilter1_Click handler. A change to that handler affects all nine, and it can
            // tell them apart only through its sender argument.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterFirstName() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterFirstName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterFirstName";
            // First-name box, 80px. With its 20px button cell it spans 100px, the item width set
            // for the FirstName column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterFunction() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterFunction = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterFunction";
            // Function box, 130px. With its button cell it spans 150px, matching the FunctionLabel
            // column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterSpeciality() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterSpeciality = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterSpeciality";
            // Speciality box, again 130 + 20 = 150px, matching the SpecialityLabel column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterPhone() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterPhone = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPhone";
            // Phone box, 230 + 20 = 250px, matching the Phone column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("230px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterType() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterType = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterType";
            // Type box, 80 + 20 = 100px, matching the InterveningTypeLabel column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("80px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterConfidentInfo() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterConfidentInfo = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterConfidentInfo";
            // Box for confidential information, 170 + 20 = 190px, the item width given to the
            // ConfidentialInformation column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("170px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter7() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter7 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter7";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterGeographicalSector() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterGeographicalSector = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterGeographicalSector";
            // Geographical sector box, 130 + 20 = 150px, matching the GeographicalSectorLabel
            // column.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("130px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter9() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter9 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter9";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterAddress() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterAddress = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterAddress";
            // Address box, 680 + 20 = 700px, matching the Address column. Its table cell has no
            // width, so this box width alone sets it.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("680px", System.Globalization.CultureInfo.InvariantCulture);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter8() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter8 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter8";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            base.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            // The background color and CssClass are set after the skin is applied, so they
            // override any values from a default Panel skin. Both class names are applied
            // together.
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            // The 20px height matches the inline table height and the height of every cell in the
            // literal markup below.
            @__ctrl.Height = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("2148px", System.Globalization.CultureInfo.InvariantCulture);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Each pair of literals opens a fixed-width cell for a text box, then a centered 20px
            // cell for its filter button. The cell widths repeat the box widths set in the
            // builders above.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20p" +
                        "x\">\r\n            <tr>\r\n                <td style=\"width: 338px; height: 20px\">\r\n       " +
                        "             "));
            AnthemExtensions.FilterTextBox @__ctrl1;
            @__ctrl1 = this.@__BuildControlTxtFilterName();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height: 2" +
                        "0px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height:" +
                        " 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.@__BuildControlTxtFilterFirstName();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height" +
                        ": 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.@__BuildControlTxtFilterFunction();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px;" +
                        " height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl7;
            @__ctrl7 = this.@__BuildControlTxtFilterSpeciality();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.@__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 230px; height" +
                        ": 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl9;
            @__ctrl9 = this.@__BuildControlTxtFilterPhone();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl10;
            @__ctrl10 = this.@__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height:" +
                        " 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl11;
            @__ctrl11 = this.@__BuildControlTxtFilterType();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.@__BuildControlImgBtnFilter6();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 170px; height" +
                        ": 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl13;
            @__ctrl13 = this.@__BuildControlTxtFilterConfidentInfo();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl14;
            @__ctrl14 = this.@__BuildControlImgBtnFilter7();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height" +
                        ": 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl15;
            @__ctrl15 = this.@__BuildControlTxtFilterGeographicalSector();
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl16;
            @__ctrl16 = this.@__BuildControlImgBtnFilter9();
            @__parser.AddParsedSubObject(@__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"height: 20px\">\r" +
                        "\n                    "));
            AnthemExtensions.FilterTextBox @__ctrl17;
            @__ctrl17 = this.@__BuildControlTxtFilterAddress();
            @__parser.AddParsedSubObject(@__ctrl17);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 20px; height" +
                        ": 20px\" valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton @__ctrl18;
            @__ctrl18 = this.@__BuildControlImgBtnFilter8();
            @__parser.AddParsedSubObject(@__ctrl18);
            // Closes the filter table. The panel goes back to the tree builder, which places it
            // inside div1 ahead of the grid.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEdit";
            // Every row's edit button raises Row_Editing. ImageClickEventArgs carries only the
            // click coordinates, so the handler has to find the row from the sender.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control5(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control6();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control7(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control4() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            // Wraps control5 as the item template. The null second argument means no two-way
            // binding values are extracted from this template.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control5), null);
            // The field's own ItemStyle is passed in, so the 20px width applies to every cell of
            // this column, index 0 in the grid.
            this.@__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control10() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control9(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control10();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control11(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("20px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control8() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control9), null);
            this.@__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control13(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            // Zero item width for the InterveningKey column, which is also hidden through Visible
            // = false.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("0px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control12() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InterveningKey";
            @__ctrl.Visible = false;
            @__ctrl.SortExpression = "InterveningKey";
            @__ctrl.HeaderText = "InterveningKey";
            this.@__BuildControl__control13(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control14() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.DataField = "Name";
            @__ctrl.SortExpression = "Name";
            @__ctrl.HeaderText = "Name";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control16(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control15() {
            // FirstName column, index 4. Its SortExpression equals the data field name, and that
            // is the string GVIntervening_Sorting receives in e.SortExpression when this header is
            // clicked.
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FirstName";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "FirstName";
            @__ctrl.HeaderText = "FirstName";
            this.@__BuildControl__control16(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control18(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control17() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FunctionLabel";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "FunctionLabel";
            @__ctrl.HeaderText = "Function";
            this.@__BuildControl__control18(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control20(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control19() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SpecialityLabel";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "SpecialityLabel";
            @__ctrl.HeaderText = "Speciality";
            this.@__BuildControl__control20(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control22(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("250px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control21() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Phone";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "Phone";
            @__ctrl.HeaderText = "Phone";
            this.@__BuildControl__control22(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control24(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("100px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control23() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InterveningTypeLabel";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "InterveningTypeLabel";
            @__ctrl.HeaderText = "Type";
            this.@__BuildControl__control24(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control26(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("190px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control25() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConfidentialInformation";
            @__ctrl.Visible = false;
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "ConfidentialInformation";
            @__ctrl.HeaderText = "Confident Info";
            this.@__BuildControl__control26(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control28(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("150px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control27() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "GeographicalSectorLabel";
            @__ctrl.SortExpression = "GeographicalSectorLabel";
            @__ctrl.HeaderText = "GeographicalSectorLabel";
            this.@__BuildControl__control28(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control30(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("700px", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control29() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Address";
            @__ctrl.HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.SortExpression = "Address";
            @__ctrl.HeaderText = "Address";
            this.@__BuildControl__control30(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control31() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FunctionCode";
            @__ctrl.Visible = false;
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.TemplateField @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control4();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.TemplateField @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control8();
            @__ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3;
            @__ctrl3 = this.@__BuildControl__control12();
            @__ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.BoundField @__ctrl4;
            @__ctrl4 = this.@__BuildControl__control14();
            @__ctrl.Add(@__ctrl4);
            System.Web.UI.WebControls.BoundField @__ctrl5;
            @__ctrl5 = this.@__BuildControl__control15();
            @__ctrl.Add(@__ctrl5);
            System.Web.UI.WebControls.BoundField @__ctrl6;
            @__ctrl6 = this.@__BuildControl__control17();
            @__ctrl.Add(@__ctrl6);
            System.Web.UI.WebControls.BoundField @__ctrl7;
            @__ctrl7 = this.@__BuildControl__control19();
            @__ctrl.Add(@__ctrl7);
            System.Web.UI.WebControls.BoundField @__ctrl8;
            @__ctrl8 = this.@__BuildControl__control21();
            @__ctrl.Add(@__ctrl8);
            System.Web.UI.WebControls.BoundField @__ctrl9;
            @__ctrl9 = this.@__BuildControl__control23();
            @__ctrl.Add(@__ctrl9);
            System.Web.UI.WebControls.BoundField @__ctrl10;
            @__ctrl10 = this.@__BuildControl__control25();
            @__ctrl.Add(@__ctrl10);
            System.Web.UI.WebControls.BoundField @__ctrl11;
            @__ctrl11 = this.@__BuildControl__control27();
            @__ctrl.Add(@__ctrl11);
            System.Web.UI.WebControls.BoundField @__ctrl12;
            @__ctrl12 = this.@__BuildControl__control29();
            @__ctrl.Add(@__ctrl12);
            System.Web.UI.WebControls.BoundField @__ctrl13;
            @__ctrl13 = this.@__BuildControl__control31();
            @__ctrl.Add(@__ctrl13);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control32(System.Web.UI.WebControls.PagerSettings @__ctrl) {
            @__ctrl.Visible = false;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVIntervening() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            base.GVIntervening = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVIntervening";
            @__ctrl.AllowPaging = true;
            // AllowSorting turns the headers of fields that have a SortExpression into links that
            // raise Sorting. FunctionCode has none.
            @__ctrl.AllowSorting = true;
            // Four data key names. For each bound row the grid stores these values in DataKeys by
            // name, so postback handlers read them there. The data source has to expose all four,
            // or binding throws.
            string[] @__keys = new string[4];
            @__keys[0] = "InterveningKey";
            @__keys[1] = "Name";
            @__keys[2] = "FirstName";
            @__keys[3] = "FunctionCode";
            @__ctrl.DataKeyNames = @__keys;
            // Same 2148px as PnlFilter. Both sit inside the 982px-wide div1, so the content is
            // wider than its box and scrolls horizontally.
            @__ctrl.Width = System.Web.UI.WebControls.Unit.Parse("2148px", System.Globalization.CultureInfo.InvariantCulture);
            // With this false, only the fields added in control3 appear, and any other columns of
            // the data source are not shown.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.Select;
            // The header style, fields and pager settings are filled in on the grid's existing
            // objects before the event handlers are attached.
            this.@__BuildControl__control2(@__ctrl.HeaderStyle);
            this.@__BuildControl__control3(@__ctrl.Columns);
            this.@__BuildControl__control32(@__ctrl.PagerSettings);
            // RowDataBound fires for every row created during DataBind, header and footer
            // included, so the handler has to check RowType before touching data cells.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVIntervening_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVIntervening_Sorting);
            // SelectedIndexChanging fires before the selection changes. e.NewSelectedIndex holds
            // the row about to be selected, and setting e.Cancel keeps the old selection.
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVIntervening_SelectedIndexChanging);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_commun_controls_interveninglist_ascx @__ctrl) {
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPanelMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // div1 is 982px by 240px with overflow auto, so the 2148px filter row and grid scroll
            // inside it in both directions. Its onscroll attribute calls the client function
            // setScrollPos1 on every scroll.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div1\" style=\"overflow: auto; width: 982px; border-top-style: non" +
                        "e; border-right-style: none;\r\n    border-left-style: none; height: 240px; border-bottom-style: " +
                        "none\" onscroll=\"setScrollPos1();\">\r\n    "));
            Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            AnthemExtensions.GridView @__ctrl3;
            @__ctrl3 = this.@__BuildControlGVIntervening();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the div1 element that the earlier literal opened.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Offset 0 means the resource is used from its start.
            this.SetStringResourcePointer(modules_commun_controls_interveninglist_ascx.@__stringResource, 0);
            // Passes this control as the parent, so every child goes into its own Controls
            // collection in the order shown above.
            this.@__BuildControlTree(this);
        }
    }
}
