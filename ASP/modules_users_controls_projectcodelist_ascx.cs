/*
 * Builds the control tree for ProjectCodeList.ascx when the framework initializes.
 * FrameworkInitialize calls the tree builder, which adds a menu panel and then a two-row HTML
 * table. The first row holds a filter text box and an image button, and the second holds a list
 * box. Each builder creates one control, stores it in the base-class field of the same name so the
 * handlers can reach it, and applies the style sheet skin. It then sets the ID and size and wires
 * its event to a base-class handler. Controls and literal markup are appended in document order,
 * so the order of the AddParsedSubObject calls is the rendered order.
 */
namespace ASP {
    using System.Web.UI;

    /// <summary>
    /// Control class for ProjectCodeList.ascx, in the form of the other compiled controls: the
    /// compiled ProjectAuthorizations page names this type, and neither its markup nor its compiled
    /// class was shipped. It builds the controls its code-behind declares (a menu panel, a filter
    /// box with its button and the list of users), laid out as ProfileList.ascx.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_users_controls_projectcodelist_ascx : global::Modules.Users.Controls.Modules_Users_Controls_ProjectCodeList {

        /// <summary>
        /// Only the virtual path is set here. Unlike UserEdit, no string resource is read, because
        /// every literal in the tree below is passed inline as a string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_projectcodelist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Users/Controls/ProjectCodeList.ascx";
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            // SkinID is set before ApplyStyleSheetSkin so that this named entry of the style sheet
            // theme is the one applied. The 22 by 185 pixel size set after the skin call overrides
            // any size the skin gives.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(22, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(185, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildControlTxtProjectCode() {
            global::AnthemExtensions.FilterTextBox @__ctrl = new global::AnthemExtensions.FilterTextBox();
            this.TxtProjectCode = @__ctrl;
            // No SkinID is set, so ApplyStyleSheetSkin only applies a default FilterTextBox skin,
            // if the theme defines one.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtProjectCode";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(165, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            global::Anthem.ImageButton @__ctrl = new global::Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ListBox @__BuildControlLstUser() {
            global::Anthem.ListBox @__ctrl = new global::Anthem.ListBox();
            this.LstUser = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstUser";
            // AutoCallBack makes a change of selection start an Anthem callback, which raises
            // LstUser_SelectedIndexChanged without the user submitting the form.
            @__ctrl.AutoCallBack = true;
            // The 392px height matches the height of the table cell the list is placed in, so the
            // list fills its row.
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(392, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(183, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new global::System.EventHandler(this.LstUser_SelectedIndexChanged);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_users_controls_projectcodelist_ascx @__ctrl) {
            // Going through IParserAccessor appends each child to this control's Controls
            // collection in call order, so literals and controls interleave exactly as listed.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlMenu());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n    <tr>\r\n     <td valign=\"middle\">\r\n    "));
            @__parser.AddParsedSubObject(this.@__BuildControlTxtProjectCode());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </td>\r\n     <td style=\"width: 20px; height: 20px\" valign=\"middle\">\r\n            "));
            @__parser.AddParsedSubObject(this.@__BuildControlImgBtnFilter1());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n     </td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=\"height:392px\" valign=\"top\">\r\n        "));
            @__parser.AddParsedSubObject(this.@__BuildControlLstUser());
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n    </tr>\r\n</table>\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // The tree is built here, before the Init event, so every field is assigned before any
            // base-class handler or Page_Load can use it.
            this.@__BuildControlTree(this);
        }
    }
}
