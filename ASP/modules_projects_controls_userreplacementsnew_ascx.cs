/*
 * Builds the fixed control tree of a user-replacement entry form on top of its code-behind base
 * class. Everything sits inside one outer panel, PnlNew, which holds, in order, an edit menu with
 * Save and Cancel image buttons, a panel with two labelled drop-down lists, and a scrolling detail
 * panel with one label. Each builder creates its control, stores it in the matching base-class
 * field, applies the page skin and then explicit settings, and returns it to its parent builder,
 * so the tree is assembled bottom-up from __BuildControlTree. The constructor reads a shared
 * string resource once, and FrameworkInitialize attaches it and builds the tree.
 */
namespace ASP {
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_userreplacementsnew_ascx : Modules.Projects.Controls.Modules_Projects_Controls_UserReplacementsNew {
        
        /// <summary>
        /// Static flag shared by every instance, recording that the string resource has already
        /// been read.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the resource read on first construction; FrameworkInitialize passes it to
        /// SetStringResourcePointer for every instance.
        /// </summary>
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_userreplacementsnew_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/UserReplacementsNew.ascx";
            // Only a construction that finds the flag false reads the resource; after it is set
            // true, later instances skip the read.
            if ((global::ASP.modules_projects_controls_userreplacementsnew_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_userreplacementsnew_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_userreplacementsnew_ascx.@__initialized = true;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.ImageButton();

            this.ImgBtnSave = @__ctrl;

            // Save and Cancel are standard ImageButtons rather than Anthem types, so a click
            // submits the form as a normal postback and runs ImgBtnSave_Click in the base class.
            @__ctrl.SkinID = "ImgBtn_mn_save";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnSave";

            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton @__BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.ImageButton();

            this.ImgBtnCancel = @__ctrl;

            @__ctrl.SkinID = "ImgBtn_mn_cancel";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "ImgBtnCancel";

            // Cancel posts back the same way as Save and runs ImgBtnCancel_Click in the base
            // class.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Panel();

            this.PanelEditMenu = @__ctrl;

            // The menu reuses the "PnlMenu" skin; the Height, alignment and Width set after
            // ApplyStyleSheetSkin take precedence over whatever that skin sets.
            @__ctrl.SkinID = "PnlMenu";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "PanelEditMenu";

            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);

            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);

            // Save is added before Cancel, so it renders first, with whitespace literals between
            // and around them.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));

            @__parser.AddParsedSubObject(this.__BuildControlImgBtnSave());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));

            @__parser.AddParsedSubObject(this.__BuildControlImgBtnCancel());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblInterveningName() {
            System.Web.UI.WebControls.Label @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Label();

            this.LblInterveningName = @__ctrl;

            @__ctrl.SkinID = "LblStandard";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "LblInterveningName";

            // The label is bold and starts with empty text, so it shows nothing until code sets
            // its text.
            @__ctrl.Font.Bold = true;

            @__ctrl.Text = "";

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpInterveningName() {
            System.Web.UI.WebControls.DropDownList @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.DropDownList();

            this.DrpInterveningName = @__ctrl;

            @__ctrl.SkinID = "DrpStandard";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "DrpInterveningName";

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);

            // AutoPostBack submits the form as soon as the intervening-name selection changes,
            // running DrpInterveningName_SelectedIndexChanged.
            @__ctrl.AutoPostBack = true;

            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpInterveningName_SelectedIndexChanged);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblAccesName() {
            System.Web.UI.WebControls.Label @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Label();

            this.LblAccesName = @__ctrl;

            @__ctrl.SkinID = "LblStandard";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "LblAccesName";

            @__ctrl.Font.Bold = true;

            @__ctrl.Text = "";

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.DropDownList @__BuildControlDrpAccesName() {
            System.Web.UI.WebControls.DropDownList @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.DropDownList();

            // Unlike DrpInterveningName, this list has no AutoPostBack and no handler: changing it
            // sends no request, and its selection reaches the server only with the next postback,
            // such as a Save click.
            this.DrpAccesName = @__ctrl;

            @__ctrl.SkinID = "DrpStandard";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "DrpAccesName";

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnl1() {
            System.Web.UI.WebControls.Panel @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Panel();

            this.Pnl1 = @__ctrl;

            // Pnl1 is 375 by 320 px; its content is a table whose two rows each hold a bold label
            // above a 200 px drop-down.
            @__ctrl.SkinID = "PnlWebPartDetail";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "Pnl1";

            @__ctrl.Height = new System.Web.UI.WebControls.Unit(375D, System.Web.UI.WebControls.UnitType.Pixel);

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);

            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            // Opens the table and the first 300 px cell; the label and drop-down that follow are
            // split by a <br />, so the label sits on its own line.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\" height: 4" +
                        "0px\">\r\n            <tr>\r\n                <td style=\"width: 300px\">\r\n  " +
                        "                  "));

            @__parser.AddParsedSubObject(this.__BuildControlLblInterveningName());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));

            @__parser.AddParsedSubObject(this.__BuildControlDrpInterveningName());

            // Closes row one and opens row two for the second label and drop-down pair.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <" +
                        "td style=\"width: 300px\">\r\n                    "));

            @__parser.AddParsedSubObject(this.__BuildControlLblAccesName());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));

            @__parser.AddParsedSubObject(this.__BuildControlDrpAccesName());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>           \r\n        </table>\r\n  " +
                        "  "));

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label @__BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Label();

            this.LblDetail = @__ctrl;

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "LblDetail";

            // Font, size and white fore colour are set directly rather than by SkinID; with no
            // SkinID, only a default Label skin can apply, and these values set afterwards win
            // over it.
            @__ctrl.Font.Names = new string[] {
                    "verdana"};

            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));

            @__ctrl.ForeColor = System.Drawing.Color.White;

            // Visible is set explicitly to true, so the label renders unless code hides it or its
            // panel is hidden.
            @__ctrl.Visible = true;

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Panel();

            this.PnlDetail = @__ctrl;

            @__ctrl.SkinID = "PnlDetail";

            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "PnlDetail";

            // Auto scroll bars appear only when the content overflows; no Height is set here, so
            // any height limit comes from the "PnlDetail" skin or from code.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);

            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));

            // LblDetail is the only control in PnlDetail, after a single leading whitespace
            // literal.
            @__parser.AddParsedSubObject(this.__BuildControlLblDetail());

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel @__BuildControlPnlNew() {
            System.Web.UI.WebControls.Panel @__ctrl;

            @__ctrl = new System.Web.UI.WebControls.Panel();

            this.PnlNew = @__ctrl;

            // Outer container for the whole form; it has no SkinID, and hiding it hides every
            // control built below.
            @__ctrl.ApplyStyleSheetSkin(this.Page);

            @__ctrl.ID = "PnlNew";

            @__ctrl.Height = new System.Web.UI.WebControls.Unit(450D, System.Web.UI.WebControls.UnitType.Pixel);

            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);

            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));

            // The order of adding fixes the render order: the menu on top, then the drop-down
            // panel, then the details.
            @__parser.AddParsedSubObject(this.__BuildControlPanelEditMenu());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));

            @__parser.AddParsedSubObject(this.__BuildControlPnl1());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));

            @__parser.AddParsedSubObject(this.__BuildControlPnlDetail());

            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_userreplacementsnew_ascx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

            // PnlNew is the control's only direct child, so the whole form is reached through that
            // one panel.
            @__parser.AddParsedSubObject(this.__BuildControlPnlNew());
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Base initialisation runs first, then the shared resource pointer is set, then the
            // tree is built, so each instance gets its own child controls.
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_userreplacementsnew_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
