/*
 * Builds the visual tree of an ASP.NET user control for choosing events. It has a header strip
 * with a white bold title label and a save image button, and a detail panel below it. The detail
 * panel holds a hidden drop-down and two multi-select list boxes, with two arrow image buttons
 * between the lists. FrameworkInitialize builds a header panel and a detail panel, each of which
 * builds its own children. Each builder stores its control in a field inherited from the base
 * class and wires clicks and selection changes to inherited handler methods, so handler code
 * reaches these controls only through those fields.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Diagnostics;
    using System.Drawing;
    using System.Net.Mail;
    using System.Web.Security;
    using System.Runtime.CompilerServices;
    
    [CompilerGlobalScopeAttribute()]
    public class modules_editions_controls_events_ascx : Modules.Editions.Controls.Modules_Editions_Controls_Events {
        
        /// <summary>
        /// Static flag shared by every instance in the application domain; the constructor sets it
        /// to true on the first construction and nothing else reads it here.
        /// </summary>
        private static bool __initialized;
        
        [DebuggerNonUserCode()]
        public modules_editions_controls_events_ascx() {
            // The app-relative path lets the page framework resolve the control's own location,
            // for example for theme and relative URL handling.
            this.AppRelativeVirtualPath = "~/Modules/Editions/Controls/Events.ascx";
            // The check-then-set runs only on the very first instance; later constructions skip
            // the block, and nothing else happens inside it.
            if ((global::ASP.modules_editions_controls_events_ascx.__initialized == false)) {
                global::ASP.modules_editions_controls_events_ascx.__initialized = true;
            }
        }
        
        [DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblEditionTitile() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            // The field is assigned before the control is configured or attached, so the inherited
            // members can reach this exact instance.
            this.LblEditionTitile = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            // The skin is applied right after SkinID and before the explicit properties below, so
            // ForeColor and Font.Bold override whatever the skin sets.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEditionTitile";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnSave() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            // Clicks go to the inherited ImgBtnSave_Click handler; without this subscription the
            // button would post back but run no save logic.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlMenuSelection() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenuSelection = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuSelection";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(725D, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor, the same path the page parser uses, so
            // literals and controls keep the exact order given here.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 770px;heigh" +
                        "t:20px\">\r\n<tr>\r\n<td valign=\"top\" style=\"width: 750px;height:20px\">\r\n &nbsp;"));
            System.Web.UI.WebControls.Label __ctrl1;
            __ctrl1 = this.__BuildControlLblEditionTitile();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</td>\r\n<td valign=\"top\" style=\"width: 20px;height:20px\">\r\n"));
            Anthem.ImageButton __ctrl2;
            __ctrl2 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</td>\r\n</tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control3() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "02";
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private void __BuildControl__control2(System.Web.UI.WebControls.ListItemCollection @__ctrl) {
            System.Web.UI.WebControls.ListItem __ctrl1;
            __ctrl1 = this.__BuildControl__control3();
            @__ctrl.Add(__ctrl1);
        }
        
        [DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpEventType() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpEventType = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpEventType";
            // Starts hidden, so it is not rendered until something sets Visible to true. It stays
            // in the control tree, and its handler stays subscribed.
            @__ctrl.Visible = false;
            // AutoCallBack makes a selection change raise an Anthem callback to the server at
            // once, rather than waiting for another postback.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(365D, System.Web.UI.WebControls.UnitType.Pixel);
            // Items are filled before the handler is attached below, so adding the initial item
            // cannot raise SelectedIndexChanged.
            this.__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpEventType_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Label __BuildControlLblNonSelectedEvent() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblNonSelectedEvent = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblNonSelectedEvent";
            @__ctrl.Text = "Non Selected Event_";
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private Anthem.ListBox __BuildControlLstSelectedEvent() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstSelectedEvent = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstSelectedEvent";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(365D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnSelectDroite() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSelectDroite = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSelectDroite";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSelectDroite";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSelectDroite_Click);
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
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
        
        [DebuggerNonUserCode()]
        private Anthem.ListBox __BuildControlLstNonSelectedEvent() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstNonSelectedEvent = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstNonSelectedEvent";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(365D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnl1() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 770px;heigh" +
                        "t:180px\">\r\n    <tr>\r\n        <td style=\"width: 190px\" valign=\"top\">\r\n            "));
            Anthem.DropDownList __ctrl1;
            __ctrl1 = this.__BuildControlDrpEventType();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        <td style=\"width: 30px\" valign=\"top\">\r\n        </td>\r\n        <" +
                        "td style=\"width: 365px\" valign=\"top\">\r\n            "));
            System.Web.UI.WebControls.Label __ctrl2;
            __ctrl2 = this.__BuildControlLblNonSelectedEvent();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"width: 190px\" valign=\"top\">\r\n    " +
                        "    "));
            Anthem.ListBox __ctrl3;
            __ctrl3 = this.__BuildControlLstSelectedEvent();
            @__parser.AddParsedSubObject(__ctrl3);
            // The middle cell is centred both ways, so the two arrow buttons stack in the gap
            // between the lists.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        <td style=\"width: 30px\" valign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton __ctrl4;
            __ctrl4 = this.__BuildControlImgBtnSelectDroite();
            @__parser.AddParsedSubObject(__ctrl4);
            // No literal separates the two arrow buttons, so their rendered spacing comes only
            // from their skins and the cell layout.
            Anthem.ImageButton __ctrl5;
            __ctrl5 = this.__BuildControlImgBtnSelectGauche();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        <td style=\"width: 190px\" valign=\"top\">\r\n        "));
            Anthem.ListBox __ctrl6;
            __ctrl6 = this.__BuildControlLstNonSelectedEvent();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [DebuggerNonUserCode()]
        private void __BuildControlTree(global::ASP.modules_editions_controls_events_ascx @__ctrl) {
            Anthem.Panel __ctrl1;
            __ctrl1 = this.__BuildControlPnlMenuSelection();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            // This literal only adds a line break and a space between the two panels in the
            // rendered markup.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            Anthem.Panel __ctrl2;
            __ctrl2 = this.__BuildControlPnl1();
            @__parser.AddParsedSubObject(__ctrl2);
        }
        
        [DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The base initialization runs first so the framework's own setup is done before the
            // child controls are added.
            this.__BuildControlTree(this);
        }
    }
}
