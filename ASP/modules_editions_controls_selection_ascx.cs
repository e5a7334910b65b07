/*
 * Builds the control tree of the user control at ~/Modules/Editions/Controls/Selection.ascx on top
 * of its base class, which declares the control fields and the event handlers wired here.
 * FrameworkInitialize first points the control at a string resource that is read once and kept in
 * static fields. It then calls __BuildControlTree, which adds four Anthem panels in order: a title
 * bar, a grid of list boxes with image buttons, a footer with a title box and a save button, and
 * an authorized-user panel. Each __BuildControl method creates one control, stores it in the
 * inherited field, applies the page theme and sets its properties. The parent builder then adds
 * that control between literal HTML fragments, so the order of the AddParsedSubObject calls is the
 * order of the rendered markup.
 */
namespace ASP {
    using System;
    using System.Drawing;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Xml.Xsl;
    using Anthem;
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_editions_controls_selection_ascx : Modules.Editions.Controls.Modules_Editions_Controls_Selection {
        
        /// <summary>
        /// Shared by every instance of this control: it stays false until the first constructor has
        /// loaded __stringResource, and after that later constructors skip the load.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the string resource read by the first constructor. FrameworkInitialize hands it to
        /// SetStringResourcePointer, and Pnl2 reads its HTML fragments from it by offset and
        /// length.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_editions_controls_selection_ascx() {
            // Ties the control to its markup path. TemplateControl members that resolve relative
            // paths use this value.
            this.AppRelativeVirtualPath = "~/Modules/Editions/Controls/Selection.ascx";
            // Only the first instance reads the resource. Later instances reuse the static copy,
            // so the read cost is paid once per application domain.
            if ((global::ASP.modules_editions_controls_selection_ascx.__initialized == false)) {
                global::ASP.modules_editions_controls_selection_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_editions_controls_selection_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the bold white heading label in the title bar and stores it in LblEditionTitile.
        /// Its Text starts empty, so the bar shows nothing until other code sets the label's text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblEditionTitile() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblEditionTitile = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            // The theme skin is looked up by the SkinID set on the line above, so the SkinID must
            // be assigned first. Any property set after this call (ForeColor, Font.Bold, Text)
            // overrides the value the skin gave.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEditionTitile";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 20 by 800 pixel title bar. It places the heading label inside a single-cell
        /// table that matches the panel's size.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenuSelection() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenuSelection = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuSelection";
            // The height and width are set after the skin is applied, so these pixel sizes win
            // over any size in the PnlMenu skin.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(800D, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor, the same path the page parser uses. Each
            // AddParsedSubObject call appends one child, and the children render in the order they
            // are added.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 800px; hei" +
                        "ght: 20px\">\r\n        <tr>\r\n            <td valign=\"top\" style=\"width: 800px; he" +
                        "ight: 20px\">\r\n                &nbsp;"));
            // The label is built between the two literal fragments so that it renders inside the
            // table cell, after the non-breaking space.
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblEditionTitile();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Column heading over LstProject. Anthem.Label lets the text be changed during a callback
        /// and re-rendered without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblProject() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblProject = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProject";
            @__ctrl.Text = "Project_";
            return @__ctrl;
        }
        
        /// <summary>
        /// Column heading over LstCordinator. It uses the same skin as the other two detail
        /// headings so the three headings look alike.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblCordinator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCordinator = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCordinator";
            @__ctrl.Text = "Coordinator_";
            return @__ctrl;
        }
        
        /// <summary>
        /// Column heading over LstEducator. It is the third heading in the first row of Pnl1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblEducator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEducator = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEducator";
            @__ctrl.Text = "Educator_";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the first choice of DrpSelectionType. No Text is assigned, and a ListItem with
        /// no text displays its Value, so the entry shows as "01".
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control3() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "01";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the second choice, with Value "02" and no text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control4() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "02";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the third choice, with Value "03" and no text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control5() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "03";
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the passed-in collection in a fixed order, so "01", "02" and "03" land at indexes
        /// 0, 1 and 2. Any code that reads SelectedIndex depends on this order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.ListItemCollection @__ctrl) {
            System.Web.UI.WebControls.ListItem __ctrl1;
            __ctrl1 = this.__BuildControl__control3();
            @__ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.ListItem __ctrl2;
            __ctrl2 = this.__BuildControl__control4();
            @__ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.ListItem __ctrl3;
            __ctrl3 = this.__BuildControl__control5();
            @__ctrl.Add(__ctrl3);
        }
        
        /// <summary>
        /// Builds the drop-down above LstSelection. It holds three fixed items and raises
        /// DrpSelectionType_SelectedIndexChanged, a handler inherited from the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpSelectionType() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpSelectionType = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpSelectionType";
            // With AutoCallBack set, changing the selection makes Anthem send a callback right
            // away, so the server event fires without a separate submit.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            // The items are added before the handler is attached, so filling the list raises no
            // change event. With no item marked as selected, the list starts at index 0 ("01").
            this.__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpSelectionType_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// First source list in the grid. It is 190 by 150 pixels and has no event handler, so its
        /// selection is only read by other code.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstProject() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstProject = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstProject";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            // Multiple selection lets the user pick several entries at once. Code that reads this
            // list must loop over the items and check each one's Selected value instead of using
            // SelectedItem alone.
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        /// <summary>
        /// Second source list. It has the same size, skin and multiple selection as LstProject, so
        /// all three source columns line up.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstCordinator() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstCordinator = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstCordinator";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third source list, configured like the other two.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstEducator() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstEducator = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstEducator";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// One of the two image buttons in the middle column of Pnl1. Clicking it raises
        /// ImgBtnSelectDroite_Click, which is inherited from the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectDroite() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectDroite";
            // The Click handler takes ImageClickEventArgs, so the handler also receives the click
            // coordinates inside the image.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// The second button in the same cell, placed under ImgBtnSelectDroite. Clicking it raises
        /// ImgBtnSelectGauche_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSelectGauche() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSelectGauche = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectGauche";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectGauche_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Target list to the right of the buttons. It has multiple selection and the same 190 by
        /// 150 size as the source lists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstSelection() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstSelection = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstSelection";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the main selection grid as a two-row table. The first row holds three headings, a
        /// 30 pixel spacer and the type drop-down. The second row holds the three source lists,
        /// both image buttons and LstSelection, in the same column order as the first row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnl1() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            // Each child is built right before it is added, so its field on the control is
            // assigned at the moment it enters the tree.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 800px; hei" +
                        "ght: 180px\">\r\n        <tr>\r\n            <td style=\"width: 100%\" align=\"right\" v" +
                        "align=\"top\">\r\n                "));
            Anthem.Label __ctrl1 = this.__BuildControlLblProject();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 100%\" align=\"right\" valign=\"top\">\r\n                "));
            Anthem.Label __ctrl2 = this.__BuildControlLblCordinator();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 100%\" align=\"right\" valign=\"top\">\r\n                "));
            Anthem.Label __ctrl3 = this.__BuildControlLblEducator();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 30px\" valign=\"top\">\r\n            </td>\r\n   " +
                        "         <td style=\"width: 190px\" valign=\"top\">\r\n                "));
            Anthem.DropDownList __ctrl4 = this.__BuildControlDrpSelectionType();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n        <tr>\r\n            <td style=\"width: 100%\" align=\"ri" +
                        "ght\" valign=\"top\">\r\n                "));
            // The second row starts here. Each list goes under the heading built at the same
            // position in the first row.
            Anthem.ListBox __ctrl5 = this.__BuildControlLstProject();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 100%\" align=\"right\" valign=\"top\">\r\n            " +
                        "    "));
            Anthem.ListBox __ctrl6 = this.__BuildControlLstCordinator();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 100%\" align=\"right\" valign=\"top\">\r\n       " +
                        "         "));
            Anthem.ListBox __ctrl7 = this.__BuildControlLstEducator();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 30px\" valign=\"middle\" align=\"center\">\r\n " +
                        "               "));
            // Both buttons are added with no literal between them, so they render next to each
            // other in one centered 30 pixel cell.
            Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnSelectDroite();
            @__parser.AddParsedSubObject(__ctrl8);
            Anthem.ImageButton __ctrl9 = this.__BuildControlImgBtnSelectGauche();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 190px\" valign=\"top\">\r\n                "));
            Anthem.ListBox __ctrl10 = this.__BuildControlLstSelection();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Label in the footer bar. Like LblEditionTitile it is bold and white, and those settings
        /// are applied after the skin so they take priority over it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblTitle() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Title selection_";
            return @__ctrl;
        }
        
        /// <summary>
        /// Title input in the footer. Its 400 pixel width matches the cell that holds it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.TextBox __BuildControlTxtTitle() {
            Anthem.TextBox @__ctrl;
            @__ctrl = new Anthem.TextBox();
            this.TxtTitle = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtTitle";
            // With AutoCallBack set, a change to the text raises TxtTitle_TextChanged through an
            // Anthem callback. The user does not have to click ImgBtnSave first.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(400D, System.Web.UI.WebControls.UnitType.Pixel);
            // TextChanged fires only when the posted text differs from the text held in view state
            // from the previous request.
            @__ctrl.TextChanged += new System.EventHandler(this.TxtTitle_TextChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Save button in the footer. Its height is fixed at 20 pixels after the skin is applied,
        /// so it fits the 20 pixel bar. Clicking it raises ImgBtnSave_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnSave() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the footer bar as a one-row table of four cells: the label, the text box, the
        /// save button, and an empty 190 pixel cell that pads the row to the width of the panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFooterSelection() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFooterSelection = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFooterSelection";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(800D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 800px; hei" +
                        "ght: 20px\">\r\n        <tr>\r\n            <td style=\"width: 190px\" valign=\"middle\"" +
                        ">\r\n                "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblTitle();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 400px\" valign=\"middle\">\r\n           " +
                        "     "));
            Anthem.TextBox __ctrl2 = this.__BuildControlTxtTitle();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 20px\" valign=\"middle\">\r\n            " +
                        "    "));
            Anthem.ImageButton __ctrl3 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td align=\"right\" valign=\"middle\" style=\"width: 190px\">\r\n   " +
                        "         </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Heading for the authorized-user area. It uses the same detail skin as the three column
        /// headings in Pnl1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblAuthorizedUser() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblAuthorizedUser = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAuthorizedUser";
            @__ctrl.Text = "Authorized User_";
            return @__ctrl;
        }
        
        /// <summary>
        /// Drop-down in Pnl2. No items are added here, so it starts empty until other code fills
        /// it. Changing its selection raises DrpFunction_SelectedIndexChanged through an Anthem
        /// callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.DropDownList __BuildControlDrpFunction() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpFunction = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpFunction";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpFunction_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Left list in the user area. It is 190 by 150 pixels with multiple selection, like the
        /// lists in Pnl1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstAuthorizedUser() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstAuthorizedUser = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstAuthorizedUser";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reuses the skin of ImgBtnSelectDroite, so the two buttons look the same. The ID and the
        /// handler (ImgBtnUserSelectDroite_Click) are separate, which keeps the grid and the user
        /// area independent.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnUserSelectDroite() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnUserSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnUserSelectDroite";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnUserSelectDroite_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Pairs with ImgBtnUserSelectDroite in the same cell and shares the skin of
        /// ImgBtnSelectGauche. Clicking it raises ImgBtnUserSelectGauche_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnUserSelectGauche() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnUserSelectGauche = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectGauche";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnUserSelectGauche";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnUserSelectGauche_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Right list in the user area, placed after the button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstUsers() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstUsers = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstUsers";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the inner panel of the user area. Two of its HTML fragments come from the string
        /// resource, and the rest are inline literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnl2() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.Pnl2 = @__ctrl;
            // Unlike the other panels, this one sets no SkinID before applying the theme.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl2";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Takes 269 characters starting at offset 0 of the resource set in
            // FrameworkInitialize. The pointer must already be set when this runs, and
            // __BuildControlTree is only called after it is set.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(0, 269, true));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblAuthorizedUser();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 30px\" valign=\"top\">\r\n             " +
                        "   </td>\r\n                <td style=\"width: 190px\" valign=\"top\">\r\n      " +
                        "              "));
            Anthem.DropDownList __ctrl2 = this.__BuildControlDrpFunction();
            @__parser.AddParsedSubObject(__ctrl2);
            // The second slice starts at 269, where the first one ended (0 + 269), and runs for
            // 278 characters. The two fragments are contiguous in the resource, so changing either
            // length shifts where the other one must begin.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(269, 278, true));
            Anthem.ListBox __ctrl3 = this.__BuildControlLstAuthorizedUser();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                <td align=\"center\" style=\"width: 30px\" valign=\"middle\">\r\n" +
                        "                    "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnUserSelectDroite();
            @__parser.AddParsedSubObject(__ctrl4);
            Anthem.ImageButton __ctrl5 = this.__BuildControlImgBtnUserSelectGauche();
            @__parser.AddParsedSubObject(__ctrl5);
            // Closes the button cell and opens the 190 pixel cell for LstUsers. This mirrors the
            // order of the second row of Pnl1.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                <td style=\"width: 190px\" valign=\"top\">\r\n            " +
                        "        "));
            Anthem.ListBox __ctrl6 = this.__BuildControlLstUsers();
            @__parser.AddParsedSubObject(__ctrl6);
            // Ends with an empty 220 pixel cell and closes the table that was opened in the
            // resource-based fragment. The markup is only well formed when both parts are present.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n                <td valign=\"top\" style=\"width: 220px\">\r\n            " +
                        "    </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Outer frame of the user area. It is 800 by 180 pixels, the same as the grid table in
        /// Pnl1, and it only wraps Pnl2 with whitespace.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlAuthorizedUser() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlAuthorizedUser = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlAuthorizedUser";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(800D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.Panel __ctrl1 = this.__BuildControlPnl2();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the four top-level panels to the control itself. The title bar comes first, then
        /// the grid, a rule, the footer, the user area and a closing rule. Reordering these calls
        /// changes the page layout.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_editions_controls_selection_ascx @__ctrl) {
            // The panel is built before the parser accessor is taken, and adding it does not
            // depend on that order. What matters is that it is added first among the top-level
            // children.
            Anthem.Panel __ctrl1 = this.__BuildControlPnlMenuSelection();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel __ctrl2 = this.__BuildControlPnl1();
            @__parser.AddParsedSubObject(__ctrl2);
            // Adds a black horizontal rule between the grid and the footer. The same rule follows
            // the user area at the end.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<hr style=\"color: Black\" />\r\n"));
            Anthem.Panel __ctrl3 = this.__BuildControlPnlFooterSelection();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel __ctrl4 = this.__BuildControlPnlAuthorizedUser();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<hr style=\"color: Black\" />\r\n"));
        }
        
        /// <summary>
        /// Runs before the control tree exists. The base setup must come first, then the resource
        /// pointer, then the tree that reads from that resource.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Must run before __BuildControlTree because Pnl2 builds its literals from this
            // resource by offset. The 0 passed here is the offset at which the resource data
            // begins.
            this.SetStringResourcePointer(global::ASP.modules_editions_controls_selection_ascx.__stringResource, 0);
            // Passes the control itself as the root, so every panel becomes a direct child of this
            // user control.
            this.__BuildControlTree(this);
        }
    }
}
