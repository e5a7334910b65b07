/*
 * Builds the control tree of a user control: a menu panel with no child controls, then a two-row
 * table holding a filter text box and filter button above a list box that uses callbacks.
 * FrameworkInitialize calls the base, attaches the string resource shared by all instances, and
 * then calls __BuildControlTree. That method calls each builder and places its control between
 * literal HTML. Each builder stores its control in an inherited field, so base class code and the
 * wired handlers can use it.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using AnthemExtensions;
    using System.ServiceModel;
    using System.Xml.Serialization;
    using System.ComponentModel.Design;
    using System.Data.Objects.DataClasses;
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_treatmentkeywordlist_ascx : Modules.Commun.Controls.Modules_Parameters_Controls_TreatmentKeyWordList {
        
        /// <summary>
        /// Guards the one-time read into the static resource field; later instances reuse what the
        /// first one stored.
        /// </summary>
        private static bool @__initialized;
        
        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_commun_controls_treatmentkeywordlist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/TreatmentKeyWordList.ascx";
            if ((global::ASP.modules_commun_controls_treatmentkeywordlist_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_treatmentkeywordlist_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_commun_controls_treatmentkeywordlist_ascx.@__initialized = true;
            }
        }
        
        private static object @__stringResource;
        
        // Generates <Anthem:Panel ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            // Assigning the inherited field lets base class code reach the panel.
            this.PnlMenu = @__ctrl;
            // SkinID comes before ApplyStyleSheetSkin because that call chooses the skin by this
            // ID.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // Explicit sizes follow the skin so they override it. The 185px width equals the 165px
            // text box plus the 20px button cell, and it also matches the 185px list.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(23D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(185D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The panel holds only a line break, so it has no child controls of its own.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        // Generates <Anthem:FilterTextBox ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFindRef() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFindRef = @__ctrl;
            // Without a SkinID, the theme's default skin for this type is applied, if the theme
            // has one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFindRef";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(165D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        // Generates <Anthem:ImageButton ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            // Clicks go to ImgBtnFilter1_Click, which is declared outside this class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        // Generates <Anthem:ListBox ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ListBox __BuildControllstRef() {
            global::Anthem.ListBox @__ctrl;
            @__ctrl = new global::Anthem.ListBox();
            this.lstRef = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "lstRef";
            // With AutoCallBack, a new selection raises an Anthem callback at once and reaches the
            // handler without a full postback.
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(392D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(185D, System.Web.UI.WebControls.UnitType.Pixel);
            // Selection changes go to lstTreat_SelectedIndexChanged, whose signature must match
            // EventHandler.
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.lstTreat_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(global::ASP.modules_commun_controls_treatmentkeywordlist_ascx __ctrl) {
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Table literals and controls are added in rendered order. The first cell sets only
            // vertical alignment, so its width follows the 165px text box.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n        <td valign=\"middle" +
                    "\">\r\n        "));
            global::AnthemExtensions.FilterTextBox @__ctrl2;
            @__ctrl2 = this.__BuildControlTxtFindRef();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 20px; height: 20px\" valign=\"middle" +
                    "\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>     \r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=" +
                    "\"height:392px\" valign=\"top\">\r\n        "));
            global::Anthem.ListBox @__ctrl4;
            @__ctrl4 = this.__BuildControllstRef();
            @__parser.AddParsedSubObject(@__ctrl4);
            // This closing literal finishes the list cell, the row and the table, keeping the
            // markup balanced around the controls above.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("      \r\n        </td>\r\n    </tr>\r\n</table>"));
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            // Order matters here: base setup comes first, then the shared resource pointer, then
            // the tree, so the children exist before the control's Init phase.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_commun_controls_treatmentkeywordlist_ascx.@__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
