/*
 * Builds the control tree of a user control: a menu panel holding an export image button, then a
 * two-row table with a filter text box and filter button above a list box that uses callbacks.
 * FrameworkInitialize calls the base, attaches the string resource shared by all instances, and
 * then calls __BuildControlTree. That method calls one builder per child control and places each
 * result between literal HTML. Each builder stores its control in an inherited field, applies skin
 * settings, sets size and ID, and wires click or selection events to inherited handlers, so base
 * class code can reach these controls and react to them.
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
    public class modules_commun_controls_referencielkeywordreferenciellist_ascx : Modules.Commun.Controls.Modules_Commun_Controls_ReferencielKeyWordReferencielList {
        
        /// <summary>
        /// The first instance built sets this flag, so the string resource is read only once; every
        /// later instance reuses it through the static field.
        /// </summary>
        private static bool @__initialized;
        
        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_commun_controls_referencielkeywordreferenciellist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/ReferencielKeyWordReferencielList.ascx";
            if ((global::ASP.modules_commun_controls_referencielkeywordreferenciellist_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_referencielkeywordreferenciellist_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_commun_controls_referencielkeywordreferenciellist_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Holds the resource read in the constructor; FrameworkInitialize hands it to each
        /// instance through SetStringResourcePointer.
        /// </summary>
        private static object @__stringResource;
        
        // Generates <Anthem:ImageButton ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.ImageButton __BuildControlImgBtnExport() {
            global::Anthem.ImageButton @__ctrl;
            @__ctrl = new global::Anthem.ImageButton();
            // Storing the control in the inherited field is what lets the base class handlers
            // reach it later.
            this.ImgBtnExport = @__ctrl;
            // SkinID must be set before ApplyStyleSheetSkin, because that call picks the named
            // skin from the page theme; if it were set afterwards, the default skin would apply
            // instead.
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            // Clicks go to ImgBtnExport_Click, which is declared outside this class and must keep
            // the ImageClickEventHandler signature.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        // Generates <Anthem:Panel ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::Anthem.Panel __BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // Explicit sizes are set after the skin so they override any size the skin gives. The
            // 190px width matches the 170px text box plus the 20px filter cell below, and it also
            // matches the 190px list.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added in markup order (line break, export button, line break), so the
            // button is the panel's only child that is not a literal.
            System.Web.UI.IParserAccessor @__parser1 = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser1.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            global::Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser1.AddParsedSubObject(@__ctrl1);
            @__parser1.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        // Generates <Anthem:FilterTextBox ...>
        [System.Diagnostics.DebuggerNonUserCode()]
        private global::AnthemExtensions.FilterTextBox __BuildControlTxtFindRef() {
            global::AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtFindRef = @__ctrl;
            // No SkinID is set here, so the page theme's default skin for this control type
            // applies, if the theme has one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFindRef";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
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
            // AutoCallBack makes a selection change send an Anthem callback at once, so
            // lstRef_SelectedIndexChanged runs without a full page postback.
            @__ctrl.AutoCallBack = true;
            // The 392px height equals the height of the table cell that holds the list.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(392D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.lstRef_SelectedIndexChanged);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(global::ASP.modules_commun_controls_referencielkeywordreferenciellist_ascx __ctrl) {
            // The menu panel is added first, before any table markup, so it renders above the
            // filter row and the list.
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Literal HTML opens the table and its first cell. Controls are inserted between
            // literals, so the order of these calls is the order of the rendered markup.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n        <td style" +
                    "=\"height:20px\" valign=\"middle\">\r\n        "));
            global::AnthemExtensions.FilterTextBox @__ctrl2;
            @__ctrl2 = this.__BuildControlTxtFindRef();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 20px; height: 20px\" valign=\"middle" +
                    "\" align=\"center\">\r\n            "));
            global::Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>     \r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"" +
                    "2\" style=\"height:392px\" valign=\"top\">\r\n        "));
            global::Anthem.ListBox @__ctrl4;
            @__ctrl4 = this.__BuildControllstRef();
            @__parser.AddParsedSubObject(@__ctrl4);
            // This closing literal ends the list cell, the row and the table; dropping or
            // reordering any literal here would leave the HTML unbalanced.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("      \r\n        </td>\r\n    </tr>\r\n</table> "));
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            // Base initialization runs first, then the shared resource is attached, and only then
            // is the tree built, so the children exist before the control's Init phase.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_commun_controls_referencielkeywordreferenciellist_ascx.@__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
