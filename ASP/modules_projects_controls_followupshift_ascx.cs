/*
 * Builds the fixed control tree of the FollowUpShift user control on top of the
 * Modules_Projects_Controls_FollowUpShift type. When the framework initializes an instance,
 * FrameworkInitialize first points the control at a string resource. That resource is read once
 * and shared by every instance. FrameworkInitialize then calls __BuildControlTree, which creates
 * the outer panel PnlNewEvent. Each __BuildControl method creates one control, stores it in the
 * matching inherited member, applies its skin and layout, and nests its children with
 * AddParsedSubObject in markup order. The save and cancel buttons are the only controls here that
 * get event handlers.
 */
namespace ASP {
    using System.Web;
    using System.Web.Caching;
    using System.Web.Hosting;
    using System.Web.UI;
    using System.Web.SessionState;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Drawing;
    
    
    /// <summary>
    /// Subclasses the Modules_Projects_Controls_FollowUpShift type. After FrameworkInitialize has
    /// run, members such as ImgBtnSave, TxtComment and DTPShiftingDate refer to the control
    /// instances built below.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_followupshift_ascx : Modules.Projects.Controls.Modules_Projects_Controls_FollowUpShift {
        
        /// <summary>
        /// This flag is static, so every instance in the application domain shares it. It becomes
        /// true once the first construction has loaded the string resource, and later constructions
        /// skip the read.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds the resource object read once by ReadStringResource. FrameworkInitialize passes it
        /// to each instance, and CreateResourceBasedLiteralControl in __BuildControlPnl1 reads one
        /// literal from it.
        /// </summary>
        private static object __stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_followupshift_ascx() {
            // Sets the app-relative path of the markup this control class represents. It is
            // assigned on every construction, before the static resource check.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/FollowUpShift.ascx";
            // The first construction reads the resource and caches it in the static field. Every
            // later construction finds the flag true and reuses the same object.
            if ((global::ASP.modules_projects_controls_followupshift_ascx.__initialized == false)) {
                global::ASP.modules_projects_controls_followupshift_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_followupshift_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the save button and stores it in ImgBtnSave before setting any property. It then
        /// applies the ImgBtn_mn_save skin and routes the button's click to ImgBtnSave_Click. Only
        /// __BuildControlPanelEditMenu calls it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnSave() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            // The skin is applied before the ID and handler are set. Any property assigned after
            // this call overrides the same property coming from the skin, and every builder here
            // follows that order.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // The handler is attached while the tree is built, so it is in place before postback
            // events are raised later in the page lifecycle.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same pattern as the save button: stores the control in ImgBtnCancel, uses the
        /// ImgBtn_mn_cancel skin and sends clicks to ImgBtnCancel_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ImageButton __BuildControlImgBtnCancel() {
            System.Web.UI.WebControls.ImageButton @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ImageButton();
            this.ImgBtnCancel = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_cancel";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnCancel";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnCancel_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 320 by 20 pixel menu strip that holds the save button and then the cancel
        /// button, left aligned. The whitespace literals keep the spacing from the markup.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPanelEditMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            // Children added through IParserAccessor keep the order of these calls, which is also
            // their render order. Swapping the two button blocks would swap the buttons on the
            // page.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl1 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.ImageButton __ctrl2 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Bold caption for the current-date row. Like the other date labels, it starts with the
        /// Text "Date".
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblActualDate() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblActualDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblActualDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date";
            return @__ctrl;
        }
        
        /// <summary>
        /// Value label placed right after LblActualDate in the same cell. It uses the same
        /// LblStandard skin but is not bold, and its Text is also "Date".
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblActualDateData() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblActualDateData = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblActualDateData";
            @__ctrl.Text = "Date";
            return @__ctrl;
        }
        
        /// <summary>
        /// Bold caption for the shifting-date row. A line break separates it from the date picker.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblShiftingDate() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblShiftingDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblShiftingDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the shifting-date picker. It has no SkinID, so ApplyStyleSheetSkin can only apply
        /// a default DatePicker skin, if the theme defines one. The picker's calendar position is
        /// set to layBottom, and the expand and collapse images use ~ paths.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPShiftingDate() {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPShiftingDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPShiftingDate";
            @__ctrl.CalendarImgNextURL = "../../../Images/succ.gif";
            @__ctrl.CalendarImgPrevURL = "../../../Images/prec.gif";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.layBottom;
            @__ctrl.CollapseButtonURL = "~/Images/close.gif";
            @__ctrl.ExpandButtonURL = "~/Images/select.gif";
            return @__ctrl;
        }
        
        /// <summary>
        /// Bold caption "Commentaire" shown above the comment box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblComment() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Commentaire";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the comment box: multi-line, 250 by 40 pixels, with MaxLength 250. Theme skins
        /// are matched by control type and SkinID, so the LblStandard skin looked up here is the
        /// TextBox entry, separate from the Label skin with the same ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TextBox __BuildControlTxtComment() {
            System.Web.UI.WebControls.TextBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.MaxLength = 250;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(40D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(250D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the checkbox with no SkinID and no Text. The 10 pixel Verdana font is set after
        /// the skin call, so it overrides any font from a default CheckBox skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.CheckBox __BuildControlChkChiftAll() {
            System.Web.UI.WebControls.CheckBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.CheckBox();
            this.ChkChiftAll = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkChiftAll";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 320 by 400 pixel form panel. It holds a three-row table: current date with
        /// its value, shifting date with the picker, and the comment with the checkbox. Literal
        /// HTML is interleaved with the controls from the builders above.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnl1() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.Pnl1 = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "Pnl1";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(400D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The table opens in this literal and closes in the last one. Every control added in
            // between lands inside a cell, so any edit to the literals must keep the table, row
            // and cell tags balanced.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 40px\">" +
                        "\r\n             <tr>\r\n                <td style=\"width: 300px; height: 38px;\">\r\n  " +
                        "                  "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblActualDate();
            @__parser.AddParsedSubObject(__ctrl1);
            System.Web.UI.WebControls.Label __ctrl2 = this.__BuildControlLblActualDateData();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                </td>\r\n            </tr>\r\n             <tr>\r\n    " +
                        "        <td style=\"width: 300px; height: 42px;\">\r\n              "));
            System.Web.UI.WebControls.Label __ctrl3 = this.__BuildControlLblShiftingDate();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n              "));
            Privetec.Web.Controls.DatePicker __ctrl4 = this.__BuildControlDTPShiftingDate();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n           </td>\r\n            </tr>\r\n            <tr>\r\n                <t" +
                        "d style=\"width: 300px\">\r\n                    "));
            System.Web.UI.WebControls.Label __ctrl5 = this.__BuildControlLblComment();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            System.Web.UI.WebControls.TextBox __ctrl6 = this.__BuildControlTxtComment();
            @__parser.AddParsedSubObject(__ctrl6);
            // Unlike the other literals, this one comes from the shared string resource, at offset
            // 1322 with length 256, with the true flag marking it as ASCII-only. It depends on
            // FrameworkInitialize having set the resource pointer before the tree is built.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(1322, 256, true));
            System.Web.UI.WebControls.CheckBox __ctrl7 = this.__BuildControlChkChiftAll();
            @__parser.AddParsedSubObject(__ctrl7);
            // Closes the third cell, its row and the table opened at the start of the panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            </tr>\r\n           </table>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail label: 11 pixel white Verdana, 270 pixels wide inside the 320 pixel
        /// PnlDetail. No Text is set here, and Visible is set to true explicitly.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Label __BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel with the PnlDetail skin. ScrollBars Auto shows scroll bars only
        /// when the label's content overflows the panel. Only its width is fixed here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Only a leading whitespace literal is added; the label is the panel's last child.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            System.Web.UI.WebControls.Label __ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(__ctrl1);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the root panel. It stacks the edit menu, the form panel and the detail panel in
        /// that order, all 320 pixels wide, inside a 320 by 400 pixel container with no SkinID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.Panel __BuildControlPnlNewEvent() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlNewEvent = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewEvent";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(400D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl1 = this.__BuildControlPanelEditMenu();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl2 = this.__BuildControlPnl1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.Panel __ctrl3 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the root panel as the only child of the instance passed in. FrameworkInitialize
        /// passes the control itself, so the whole tree hangs under PnlNewEvent.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_followupshift_ascx @__ctrl) {
            System.Web.UI.WebControls.Panel @__ctrl1 = this.__BuildControlPnlNewEvent();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
        }
        
        /// <summary>
        /// Runs when the framework initializes the instance. The order matters: the base call comes
        /// first, then the resource pointer is set, and only then is the tree built.
        /// __BuildControlPnl1 reads one literal from that resource, so building the tree earlier
        /// would read it before the pointer is set.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_followupshift_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
