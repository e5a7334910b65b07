/*
 * Builds the fixed control tree for the project authorisation user control. It creates each Anthem
 * button, label, list box, filter box, panel and grid, and gives them IDs, skins, sizes and fonts.
 * Each control is stored in the matching field of Modules_Users_Controls_ProjectAuthorisedList,
 * and its events are wired to handlers that this type inherits. FrameworkInitialize drives the
 * build: it points the control at a string resource that the constructor loads once per type, then
 * calls __BuildControlTree, which appends panels and literal HTML in render order. Warning 1591,
 * missing XML documentation on public members, is turned off for the file and restored at the end.
 */
#pragma warning disable 1591

namespace ASP {
    /// <summary>
    /// ASP.NET instantiates this type for the ascx path set in its constructor. Beyond building the
    /// tree it adds no logic of its own, so every handler named in the event wiring below comes
    /// from the base class.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScope]
    public class modules_users_controls_projectauthorisedlist_ascx : Modules.Users.Controls.Modules_Users_Controls_ProjectAuthorisedList {
        
        /// <summary>
        /// Records the virtual path the control answers to. The first instance of this type reads
        /// the string resource into the static field and sets __initialized; later instances skip
        /// the read, so all instances share one resource object. FrameworkInitialize depends on
        /// that field being filled before it runs.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_users_controls_projectauthorisedlist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Users/Controls/ProjectAuthorisedList.ascx";
            if ((global::ASP.modules_users_controls_projectauthorisedlist_ascx.@__initialized == false)) {
                global::ASP.modules_users_controls_projectauthorisedlist_ascx.@__stringResource = this.ReadStringResource();
                global::ASP.modules_users_controls_projectauthorisedlist_ascx.@__initialized = true;
            }
        }

        /// <summary>
        /// Creates the export button and stores it in its field before any other setup, so the
        /// field and the tree hold the same instance. SkinID is set before ApplyStyleSheetSkin so
        /// the named skin is the one applied, and properties set afterwards override the skin's
        /// values. The button starts hidden and 20px high. It stays in the tree with its Click
        /// handler attached, so it renders only once Visible is set to true.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Follows the same pattern as the export button but is visible from the start. Its clicks
        /// go to ImgBtnDesabled_Click. It shares a 130px toolbar cell with ImgBtnVisu and
        /// ImgBtnUpdated.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnDesabled() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnDesabled = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDesabled";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDesabled";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDesabled_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second image button in that cell, skinned ImgBtnVisu. Clicks go to ImgBtnVisu_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnVisu() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnVisu = @__ctrl;
            @__ctrl.SkinID = "ImgBtnVisu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnVisu";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnVisu_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Third image button in the cell, skinned ImgBtnUpdated. Clicks go to ImgBtnUpdated_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnUpdated() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnUpdated = @__ctrl;
            @__ctrl.SkinID = "ImgBtnUpdated";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnUpdated";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnUpdated_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the skmMenu menu. No SkinID is set, so ApplyStyleSheetSkin uses the theme's
        /// default skin for this type, if there is one. No items are added here, and item clicks go
        /// to MAuthorizations_MenuItemClick.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu __BuildControlMAuthorizations() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            this.MAuthorizations = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MAuthorizations";
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MAuthorizations_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 783 by 20 pixel toolbar. Children render in the order they are appended, so
        /// the literal fragments and controls interleave into one four-cell table row. Moving an
        /// AddParsedSubObject call would move its control into another cell or outside the table.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlAuthorization() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlAuthorization = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlAuthorization";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(783D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px;width:783px\"" +
                    ">\r\n    <tr>\r\n        <td style=\"width: 250px; height: 20px;\" valign=\"middle\">\r\n       " +
                    "     "));
            // The export button goes in the first cell, which is 250px wide.
            Anthem.ImageButton @__ctrl1 = this.__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 130px; height: 20px\" >\r\n          " +
                    "  "));
            // The three mode buttons follow one another in the 130px cell, separated only by
            // whitespace literals.
            Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnDesabled();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl3 = this.__BuildControlImgBtnVisu();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnUpdated();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 200px; height: 20px;\">\r\n        <" +
                    "/td>\r\n        <td valign=\"top\" align=\"right\" style=\"height: 20px;\">\r\n         "));
            // The menu comes last, so it lands in the right-aligned cell. That cell gets the width
            // left over: 783 - 250 - 130 - 200 = 203 pixels.
            skmMenu.Menu @__ctrl5 = this.__BuildControlMAuthorizations();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("           \r\n        </td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Heading label for LstDesabled, set in bold 11px Verdana on top of the LblStandard skin,
        /// with fixed French text. The font properties are set after the skin is applied, so they
        /// take precedence over the skin's font.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDesabled() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDesabled = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDesabled";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Mode désactivés";
            return @__ctrl;
        }
        
        /// <summary>
        /// Multi-select list box, 170 by 200 pixels. AutoCallBack sends each change of selection to
        /// the server through an Anthem callback. No selection handler is wired in this method.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstDesabled() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstDesabled = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstDesabled";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        /// <summary>
        /// Heading for LstVisu, styled exactly like LblDesabled.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblVisu() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblVisu = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblVisu";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Mode visualisation";
            return @__ctrl;
        }
        
        /// <summary>
        /// Built like LstDesabled. The three list boxes share size, skin and multiple selection so
        /// they match side by side; this one sits in the 190px cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstVisu() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstVisu = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstVisu";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        /// <summary>
        /// Heading for LstAvailableProject, in the same bold Verdana style as the other two list
        /// headings.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblAvailableProject() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblAvailableProject = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAvailableProject";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Utilisateurs disponible";
            return @__ctrl;
        }
        
        /// <summary>
        /// Third multi-select list box with AutoCallBack, placed in the 180px cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ListBox __BuildControlLstAvailableProject() {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstAvailableProject = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstAvailableProject";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(170D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectionMode = System.Web.UI.WebControls.ListSelectionMode.Multiple;
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption for the user name. With no SkinID it takes the default Label skin, and white
        /// bold 11px Verdana is then set over it. Its value label follows directly in the same
        /// cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblUserName() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblUserName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUserName";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Nom : ";
            return @__ctrl;
        }
        
        /// <summary>
        /// Value label paired with LblUserName. Its text starts empty, so it shows nothing until it
        /// is filled. It overrides only the font name and otherwise keeps the LblStandard size,
        /// weight and colour.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataUserName() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataUserName = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataUserName";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption for the profile, styled like LblUserName.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblProfile() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblProfile = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProfile";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Profile : ";
            return @__ctrl;
        }
        
        /// <summary>
        /// Profile value label. It sets no font, so its look comes entirely from the LblStandard
        /// skin, and its text starts empty.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataProfile() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataProfile = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataProfile";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption for follow-up visibility, styled like the other white captions.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblFollowUp() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFollowUp = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowUp";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Visibilté sur les interventions : ";
            return @__ctrl;
        }
        
        /// <summary>
        /// Follow-up value label. Setting Font.Names before ID gives the same result as the reverse
        /// order used elsewhere.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDataFollowUp() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataFollowUp = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.ID = "LblDataFollowUp";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Checkbox with no text of its own, in white bold 10px, one pixel smaller than the
        /// captions. AutoCallBack sends each tick or untick to the server at once, where
        /// chkAccesOnly_CheckedChanged runs.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox __BuildControlchkAccesOnly() {
            Anthem.CheckBox @__ctrl;
            @__ctrl = new Anthem.CheckBox();
            this.chkAccesOnly = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "chkAccesOnly";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Bold = true;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.CheckedChanged += new System.EventHandler(this.chkAccesOnly_CheckedChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second 783 by 20 toolbar, with cells of 200, 150 and 250 pixels and a last cell that
        /// takes the remaining 783 - 600 = 183. The cells hold caption and value pairs for name,
        /// profile and follow-up, then the checkbox.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenuDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenuDetail = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenuDetail";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(783D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px;width:783px\"" +
                    ">\r\n    <tr>\r\n        <td style=\"width: 200px; height: 20px;\" valign=\"middle\">        \r\n  " +
                    "      "));
            // Each caption is appended just before its value, so the two render next to each other
            // in one cell.
            Anthem.Label @__ctrl1 = this.__BuildControlLblUserName();
            @__parser.AddParsedSubObject(@__ctrl1);
            Anthem.Label @__ctrl2 = this.__BuildControlLblDataUserName();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 150px; height: 20px;\" valign=\"mid" +
                    "dle\">    \r\n         "));
            Anthem.Label @__ctrl3 = this.__BuildControlLblProfile();
            @__parser.AddParsedSubObject(@__ctrl3);
            Anthem.Label @__ctrl4 = this.__BuildControlLblDataProfile();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 250px; height: 20px\" valign=\"midd" +
                    "le\">\r\n        "));
            Anthem.Label @__ctrl5 = this.__BuildControlLblFollowUp();
            @__parser.AddParsedSubObject(@__ctrl5);
            Anthem.Label @__ctrl6 = this.__BuildControlLblDataFollowUp();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n        <td style=\" height: 20px;\" valign=\"middle\">\r\n        "));
            Anthem.CheckBox @__ctrl7 = this.__BuildControlchkAccesOnly();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the module column. Its 180px width plus the 20px button cell after it
        /// makes 200, the same as the ModuleLabel column width in GVTreat.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterModule() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterModule = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterModule";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter button for the module box. Like ImgBtnFilter3 and ImgBtnFilter4, it is wired to
        /// ImgBtnFilter1_Click, so one handler serves all three and gets the clicked button as
        /// sender.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the treatment column: 380 plus the 20px button cell gives 400, the width
        /// of the treatment column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterTreatment() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterTreatment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterTreatment";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(380D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter button for the treatment box, also handled by ImgBtnFilter1_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the authorisation column: 163 plus 20 gives 183, that column's width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterAuthorisation() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterAuthorisation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterAuthorisation";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(163D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter button for the authorisation box, also handled by ImgBtnFilter1_Click.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// White filter bar, 783 by 20, with CSS classes ms-formlabel and FixedFilter. Its six
        /// cells add up to 180 + 20 + 380 + 20 + 163 + 20 = 783, the width of GVTreat. The box and
        /// button pairs must keep the grid's column order for each box to line up with its column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(783D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\"" +
                    ">\r\n        <tr>\r\n             <td style=\"width: 180px; height: 20px\">\r\n         " +
                    "   "));
            // The module box goes first because ModuleLabel is GVTreat's first column.
            AnthemExtensions.FilterTextBox @__ctrl1 = this.__BuildControlTxtFilterModule();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td valign=\"middle\" style=\"width" +
                    ": 20px;\" align=\"center\">\r\n                "));
            Anthem.ImageButton @__ctrl2 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            \r\n            <td style=\"width: 380px; height: 20p" +
                    "x\">\r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl3 = this.__BuildControlTxtFilterTreatment();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td valign=\"middle\" style=\"width" +
                    ": 20px;\" align=\"center\">\r\n                "));
            Anthem.ImageButton @__ctrl4 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 163px; height: 20p" +
                    "x\">\r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl5 = this.__BuildControlTxtFilterAuthorisation();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n             <td valign=\"middle\" style=\"width" +
                    ": 20px;\" align=\"center\">\r\n                "));
            Anthem.ImageButton @__ctrl6 = this.__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Gives the GVTreat header the ms-formlabel and FixedHeader CSS classes.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control2(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Sets the module column to 200px, matching its filter box and button.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control5(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// First GVTreat column. It shows ModuleLabel, sorts by it, and uses the field name itself
        /// as header text.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control4() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ModuleLabel";
            @__ctrl.SortExpression = "ModuleLabel";
            @__ctrl.HeaderText = "ModuleLabel";
            // The item style is passed in and changed in place, so the width applies to this
            // column's cells.
            this.__BuildControl__control5(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the treatment column to 400px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control7(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(400D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Treatment column. It displays TreatmentLabel, but both its header text and its sort
        /// expression are TreatmentCode, so a click on its header passes TreatmentCode to
        /// GVTreat_Sorting.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control6() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "TreatmentLabel";
            @__ctrl.SortExpression = "TreatmentCode";
            @__ctrl.HeaderText = "TreatmentCode";
            this.__BuildControl__control7(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the authorisation column to 183px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control9(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(183D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Authorisation column, which shows, heads and sorts by AuthorizationLabel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control8() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "AuthorizationLabel";
            @__ctrl.HeaderText = "AuthorizationLabel";
            @__ctrl.SortExpression = "AuthorizationLabel";
            this.__BuildControl__control9(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets a zero width on the hidden column's cells.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control11(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Hidden TreatmentCode column. With Visible false it renders no cell, and with no
        /// SortExpression it offers no sort link. Rows are identified through DataKeyNames on the
        /// grid instead.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control10() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "TreatmentCode";
            @__ctrl.Visible = false;
            this.__BuildControl__control11(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the four columns in the order they display. Their widths total 200 + 400 + 183 + 0
        /// = 783, the grid width.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.BoundField @__ctrl1 = this.__BuildControl__control4();
            __ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.BoundField @__ctrl2 = this.__BuildControl__control6();
            __ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3 = this.__BuildControl__control8();
            __ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.BoundField @__ctrl4 = this.__BuildControl__control10();
            __ctrl.Add(@__ctrl4);
        }
        
        /// <summary>
        /// Left-aligns the header text. It runs on the same HeaderStyle as the CSS class setter and
        /// changes a different property, so both settings apply.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control12(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        
        /// <summary>
        /// Main treatment grid, 783px wide, with columns defined explicitly instead of generated
        /// from the data. DataKeyNames keeps TreatmentCode for each row, so handlers can read a
        /// row's code even though that column is hidden. RowClickEvent is set to SelectRow. A
        /// selection raises SelectedIndexChanging, and header clicks raise Sorting because
        /// AllowSorting is on.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVTreat() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVTreat = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVTreat";
            @__ctrl.DataKeyNames = new string[] {
                    "TreatmentCode"};
            @__ctrl.AllowSorting = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(783D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.SelectRow;
            this.__BuildControl__control2(@__ctrl.HeaderStyle);
            this.__BuildControl__control12(@__ctrl.HeaderStyle);
            this.__BuildControl__control3(@__ctrl.Columns);
            // RowDataBound fires once for each bound row, including header and footer rows.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVTreat_RowDataBound);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVTreat_SelectedIndexChanging);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVTreat_Sorting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the project column to 200px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control15(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(200D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Project column. It displays ProjectLabel, with TreatmentLabel as its sort expression.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control14() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ProjectLabel";
            @__ctrl.SortExpression = "TreatmentLabel";
            @__ctrl.HeaderText = "ProjectLabel";
            this.__BuildControl__control15(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the authorisation column of the second grid to 150px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control17(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Authorisation column of the second grid, which shows and sorts by AuthorizationLabel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control16() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "AuthorizationLabel";
            @__ctrl.SortExpression = "AuthorizationLabel";
            @__ctrl.HeaderText = "AuthorizationLabel";
            this.__BuildControl__control17(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the project column, then the authorisation column. Their widths total 200 + 150 =
        /// 350px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control13(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.BoundField @__ctrl1 = this.__BuildControl__control14();
            __ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.BoundField @__ctrl2 = this.__BuildControl__control16();
            __ctrl.Add(@__ctrl2);
        }
        
        /// <summary>
        /// Second grid, hidden from the start and 140px wide. AllowSorting keeps its default value
        /// of off, so its columns' sort expressions produce no sort links, and no events are wired.
        /// It renders only once Visible is set to true.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGvAuthorization() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GvAuthorization = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GvAuthorization";
            @__ctrl.Visible = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(140D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoGenerateColumns = false;
            this.__BuildControl__control13(@__ctrl.Columns);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the control with its top-level children in render order. First comes the
        /// authorisation toolbar, then a 393-character block from the shared string resource at
        /// offset 261, then the three labelled list boxes. After them come the detail toolbar, a
        /// scrolling div holding the filter bar and GVTreat, and finally GvAuthorization. The
        /// literals close a cell, a table and a div that this method's own strings never open, so
        /// those openings come from the resource block.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_users_controls_projectauthorisedlist_ascx __ctrl) {
            Anthem.Panel @__ctrl1 = this.__BuildControlPnlAuthorization();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Reads from the resource given to SetStringResourcePointer, so it depends on
            // FrameworkInitialize having set that pointer first. The true argument marks the slice
            // as ASCII-only text.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(261, 393, true));
            Anthem.Label @__ctrl2 = this.__BuildControlLblDesabled();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n          "));
            Anthem.ListBox @__ctrl3 = this.__BuildControlLstDesabled();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          </td>\r\n          <td Height=\"200px\" valign=\"middle\" align=\"c" +
                    "enter\" style=\"width: 190px\">\r\n          "));
            Anthem.Label @__ctrl4 = this.__BuildControlLblVisu();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n          "));
            Anthem.ListBox @__ctrl5 = this.__BuildControlLstVisu();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          </td>\r\n          <td Height=\"200px\" valign=\"middle\" align=\"c" +
                    "enter\" style=\"width: 180px\">\r\n          "));
            Anthem.Label @__ctrl6 = this.__BuildControlLblAvailableProject();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n          "));
            Anthem.ListBox @__ctrl7 = this.__BuildControlLstAvailableProject();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n          </td>\r\n        </tr>\r\n        <tr>\r\n    </table>    " +
                    "\r\n</div>\r\n"));
            Anthem.Panel @__ctrl8 = this.__BuildControlPnlMenuDetail();
            @__parser.AddParsedSubObject(@__ctrl8);
            // div2 is 783 by 170 pixels with overflow auto, so the filter bar and grid scroll
            // inside it. Each scroll calls the client-side function setScrollPos2, which must
            // exist on the page.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div2\" style=\"OVERFLOW: auto; WIDTH: 783px; BORDER-TOP-STYLE: non" +
                    "e; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 170px; BORDER-BOTTOM" +
                    "-STYLE: none\"  onscroll=\"setScrollPos2();\">\r\n         "));
            Anthem.Panel @__ctrl9 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            AnthemExtensions.GridView @__ctrl10 = this.__BuildControlGVTreat();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            // GvAuthorization is appended after the div closes, so it sits below the scrolling
            // area and does not scroll with GVTreat.
            AnthemExtensions.GridView @__ctrl11 = this.__BuildControlGvAuthorization();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// Called by ASP.NET while initialising the control. The base call runs first.
        /// SetStringResourcePointer with offset 0 then makes offsets in
        /// CreateResourceBasedLiteralControl count from the start of the resource. The tree is
        /// built last; swapping the last two steps would leave the resource literal with nothing to
        /// read.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_users_controls_projectauthorisedlist_ascx.@__stringResource, 0);
            this.__BuildControlTree(this);
        }
        /// <summary>
        /// Flag for the whole type. It stays false until the first constructor has loaded the
        /// resource.
        /// </summary>
        static bool @__initialized;

        /// <summary>
        /// Resource object loaded by the first constructor and handed to every instance through
        /// SetStringResourcePointer.
        /// </summary>
        static object @__stringResource;
    }
}
#pragma warning restore 1591
