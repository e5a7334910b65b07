/*
 * Builds the control tree of the workplace-management user control and wires its events to
 * handlers in the base class. FrameworkInitialize runs the build: a menu panel with Save and
 * Cancel image buttons, a body panel holding a three-option radio list, three drop-down lists and
 * a label inside a layout table, and a scrolling detail panel with a red message label. Each
 * builder creates a control, stores it in the matching base-class field so handler code can reach
 * it, applies skin and style settings, and attaches it to its parent in markup order. A string
 * resource is read once per application domain and shared by every instance through static fields.
 */
namespace ASP {
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_workplacemanagement_ascx : Modules.Projects.Controls.Modules_Projects_Controls_WorkPlaceManagement {
        
        /// <summary>
        /// Set by the first constructed instance so later instances skip reading the string
        /// resource again.
        /// </summary>
        private static bool __initialized;

        /// <summary>
        /// Holds the resource read by the first instance; every instance passes this same object to
        /// SetStringResourcePointer in FrameworkInitialize.
        /// </summary>
        private static object __stringResource;

        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_projects_controls_workplacemanagement_ascx() {
            // The virtual path is set before anything else so that path-relative resolution works
            // for this control.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/WorkPlaceManagement.ascx";
            if ((global::ASP.modules_projects_controls_workplacemanagement_ascx.__initialized == false)) {
                global::ASP.modules_projects_controls_workplacemanagement_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_workplacemanagement_ascx.__initialized = true;
            }
        }

        /// <summary>
        /// Builds the Save button, assigns it to the ImgBtnSave field and routes its Click to
        /// ImgBtnSave_Click in the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnSave() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            // The stylesheet skin is applied right after SkinID is set, so any property assigned
            // afterwards overrides the value that comes from the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the Cancel button the same way as Save, routing its Click to ImgBtnCancel_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnCancel() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 462 by 20 pixel menu bar and puts the Save button before the Cancel button,
        /// with whitespace literals around them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(462, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor in the order they appear in markup, and
            // that order is the order in which they render.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.ImageButton __ctrl1 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// First radio option, value "01"; it is preselected, so RbtnChoice starts at index 0 until
        /// the selection changes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control3() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Selected = true;
            @__ctrl.Value = "01";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control4() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "02";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ListItem __BuildControl__control5() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "03";
            return @__ctrl;
        }

        /// <summary>
        /// Fills the radio list's existing Items collection in place rather than returning a new
        /// one, adding the values "01", "02", "03" in that order so they take indexes 0, 1 and 2.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control2(System.Web.UI.WebControls.ListItemCollection @__ctrl) {
            System.Web.UI.WebControls.ListItem __ctrl1 = this.__BuildControl__control3();
            @__ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.ListItem __ctrl2 = this.__BuildControl__control4();
            @__ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.ListItem __ctrl3 = this.__BuildControl__control5();
            @__ctrl.Add(__ctrl3);
        }

        /// <summary>
        /// Builds the choice list: bold 10 pixel Verdana, laid out horizontally in flow layout
        /// without a table, with AutoCallBack on and SelectedIndexChanged wired to
        /// RbtnChoice_SelectedIndexChanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.RadioButtonList __BuildControlRbtnChoice() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtnChoice = @__ctrl;
            // No SkinID is set here, so only a default skin for this control type can apply.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtnChoice";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Names = new string[1] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            @__ctrl.Font.Bold = true;
            // Items are added only after the font and layout settings are in place, and the change
            // handler is attached last.
            this.__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtnChoice_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the first of three 450 pixel drop-downs, each using the DrpStandard skin and a 10
        /// pixel font and with AutoCallBack set; this one routes changes to
        /// DrpDoctor_SelectedIndexChanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpDoctor() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpDoctor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpDoctor";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            // AutoUpdateAfterCallBack makes the list render again after a callback, so items or
            // selection changed on the server show on the page.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpDoctor_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Same setup as DrpDoctor, with changes routed to DrpStructType_SelectedIndexChanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpStructType() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpStructType = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpStructType";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoCallBack = true;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpStructType_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Same setup as the other two lists, with changes routed to
        /// DrpStruct_SelectedIndexChanged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpStruct() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpStruct = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpStruct";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpStruct_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds a label that starts empty and is refreshed after each callback, so text that
        /// server code puts in it appears without a full page load.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControlLblDetailStruct() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetailStruct = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetailStruct";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 460 by 375 pixel body panel holding a 460 pixel wide table with one control
        /// per row: the radio list centred on top, an empty 20 pixel spacer row, then the three
        /// drop-downs, then the detail label aligned to the bottom.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlBody() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlBody = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlBody";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(375, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(460, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table markup is split across literal controls so that each server control sits
            // between the right opening and closing cell tags; moving a control means moving the
            // surrounding literals with it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"wi" +
                        "dth: 460px\">\r\n        <tr>\r\n            <td valign=\"top\" align=\"center\">" +
                        "\r\n                "));
            // The radio list is added right after the literal that opens its centred cell, so it
            // renders inside that cell.
            Anthem.RadioButtonList __ctrl1 = this.__BuildControlRbtnChoice();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"</td>
        </tr>
        <tr>
            <td align=""left"" valign=""top"" height=""20"">
            </td>
        </tr>
        <tr>
            <td align=""left"" valign=""top"">
                "));
            // Each drop-down is created and added after the literal that opens its row and before
            // the literal that closes it.
            Anthem.DropDownList __ctrl2 = this.__BuildControlDrpDoctor();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
        </tr>
        <tr>
            <td align=""left"" valign=""top"">
                "));
            Anthem.DropDownList __ctrl3 = this.__BuildControlDrpStructType();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
        </tr>
        <tr>
            <td align=""left"" valign=""top"">
                "));
            Anthem.DropDownList __ctrl4 = this.__BuildControlDrpStruct();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(@"
            </td>
        </tr>
        <tr>
            <td align=""left"" valign=""bottom"">
                "));
            // The label goes into the last row, which is bottom-aligned, and the final literal
            // closes the table.
            Anthem.Label __ctrl5 = this.__BuildControlLblDetailStruct();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds the message label: 11 pixel red Verdana, 270 pixels wide, visible, and refreshed
        /// after callbacks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControlLblDetail() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Font.Names = new string[1] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the detail panel as a plain Panel with the PnlDetail skin, 462 pixels wide,
        /// showing scroll bars only when its content overflows.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(462, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            // LblDetail is the only server control in this panel.
            Anthem.Label __ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds the three top-level panels to the control itself in a fixed order (menu, body,
        /// detail), each followed by a line-break literal.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_workplacemanagement_ascx @__ctrl) {
            Anthem.Panel __ctrl1 = this.__BuildControlPnlMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel __ctrl2 = this.__BuildControlPnlBody();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            // The base class initializes first, so the control tree is built on a fully
            // initialized control.
            base.FrameworkInitialize();
            // The shared string resource is registered before the tree is built.
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_workplacemanagement_ascx.__stringResource, 0);
            // Passing this makes the user control the parent of the three top-level panels.
            this.__BuildControlTree(this);
        }
    }
}
