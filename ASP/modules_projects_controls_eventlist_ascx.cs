/*
 * Builds the event-list user control's whole control tree in code. The tree has a toolbar panel of
 * buttons, labels, a radio list, a checkbox and a menu; a filter row of text boxes, each followed
 * by a filter button; and a sortable grid of events. The filter row and grid sit inside a
 * fixed-size scrolling div. Each builder method creates one control, stores it in the matching
 * base-class field, applies the page theme skin, sets its properties and wires its events to
 * handlers declared in the base class. Container builders call child builders in markup order and
 * interleave literal HTML, so call order is render order. FrameworkInitialize hands over the
 * string resource cached in static fields and then starts the build from the root.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    
    
    /// <summary>
    /// Adds only construction to the base class. Every control field it fills and every event
    /// handler it wires is declared there, so renaming a field or handler on either side must be
    /// matched on the other.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_eventlist_ascx : Modules.Projects.Controls.Modules_Projects_Controls_EventList {
        
        /// <summary>
        /// Static, so it is shared by every instance in the application domain. Once it is true,
        /// the constructor stops reading the string resource and later instances reuse the object
        /// already cached.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the string resource read by the first constructed instance; FrameworkInitialize
        /// passes it to SetStringResourcePointer for every instance. It stays null until that first
        /// read has run.
        /// </summary>
        private static object @__stringResource;

        /// <summary>
        /// Sets the markup path and loads the shared string resource on first construction only; no
        /// controls are created here, since the tree is built later from FrameworkInitialize.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_eventlist_ascx() {
            // The app-relative path is what the framework uses to derive this control's template
            // directory, so ~ paths and relative URLs resolve against the
            // Modules/Projects/Controls folder.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/EventList.ascx";
            // Only the first constructor call in the application domain reads the resource; every
            // later instance finds the flag set and keeps the cached object.
            if ((@__initialized == false)) {
                @__stringResource = this.ReadStringResource();
                @__initialized = true;
            }
        }

        /// <summary>
        /// Export button in the first toolbar cell. SkinID is set before ApplyStyleSheetSkin
        /// because the theme looks up the skin by that ID. ID, AccessKey and the click handler are
        /// set afterwards, so no skin value can replace them. Assigning base.ImgBtnExport before
        /// configuring makes the base-class field point at the same instance that the panel later
        /// adds, so ImgBtnExport_Click and other base code act on the rendered button. Access key E
        /// lets the browser trigger it from the keyboard.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnExport() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnExport = @__ctrl;
            @__ctrl.SkinID = "ImgBtnExport";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnExport";
            @__ctrl.AccessKey = "E";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnExport_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Second of seven buttons in the first toolbar cell, placed right after export. It follows
        /// the same store, skin, then properties sequence, with no access key, and
        /// ImgBtnDebut_Click receives its clicks.
        /// </summary>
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
        
        /// <summary>
        /// The theme skin is looked up under ImgBtnPagePrés while the control ID is ImgBtnPrevPage.
        /// The two are independent: base code and handlers reach the button by ID and field, the
        /// theme by SkinID, so renaming one does not rename the other.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// SkinID, ID and base field all use the name ImgBtnPrés here. It renders between the
        /// PrevPage and Suiv buttons, and ImgBtnPrés_Click handles its clicks.
        /// </summary>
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
        
        /// <summary>
        /// Placed after ImgBtnPrés in the same cell. The skin, ID and field all use ImgBtnSuiv, and
        /// clicks go to ImgBtnSuiv_Click.
        /// </summary>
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
        
        /// <summary>
        /// The control ID is ImgBtnNextPage, but the skin is requested as ImgBtnPAgeSuiv, written
        /// exactly as shown. Editing that string changes which theme entry applies to the button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last button in the first toolbar cell; the cell closes right after it. Clicks go to
        /// ImgBtnFin_Click.
        /// </summary>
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
        
        /// <summary>
        /// Status label, first control in the second toolbar cell. The 10px font and white text are
        /// set after ApplyStyleSheetSkin, so they win over anything the LblStandard skin sets for
        /// the same properties. AutoUpdateAfterCallBack makes Anthem send the label's fresh
        /// rendering back after each callback, so text a handler writes during a callback reaches
        /// the browser without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            base.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Spacer between the status and count labels: it has a fixed 10px width and empty text. It
        /// is also refreshed after callbacks, so any text set on it during a callback shows up
        /// without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            base.LblSeparator = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblSeparator";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// Item-count label, last in the second toolbar cell. It has the same skin, 10px white text
        /// and callback refresh as the status label; its text is never set here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label @__BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            base.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }
        
        /// <summary>
        /// First radio item, at index 0. Value is what server code reads through SelectedValue,
        /// while Text is what the user sees next to the button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control3() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "ALL";
            @__ctrl.Text = "Tous";
            return @__ctrl;
        }
        
        /// <summary>
        /// The item selected on first render. Until the user picks another, the list reports
        /// SelectedValue MANUEL and SelectedIndex 1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control4() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "MANUEL";
            @__ctrl.Selected = true;
            @__ctrl.Text = "Manuelle";
            return @__ctrl;
        }
        
        /// <summary>
        /// Third radio item, at index 2, with value AUTO.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.ListItem @__BuildControl__control5() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "AUTO";
            @__ctrl.Text = "Auto";
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the three items in the order ALL, MANUEL, AUTO. Reordering these calls shifts the
        /// SelectedIndex each value has, for example MANUEL would no longer be 1.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.WebControls.ListItemCollection @__ctrl) {
            System.Web.UI.WebControls.ListItem @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control3();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.ListItem @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control4();
            @__ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.ListItem @__ctrl3;
            @__ctrl3 = this.@__BuildControl__control5();
            @__ctrl.Add(@__ctrl3);
        }
        
        /// <summary>
        /// Event-type choice in the third toolbar cell, which is 300px wide. AutoCallBack sends an
        /// Anthem callback as soon as the selection changes, which raises SelectedIndexChanged on
        /// the server. AutoUpdateAfterCallBack then re-renders the list, so a selection changed by
        /// code during the callback is shown. Horizontal repeat direction lays the three choices
        /// out side by side on one row. Font and colour are set after the skin and override it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.RadioButtonList @__BuildControlRbtEventType() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            base.RbtEventType = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtEventType";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            // A one-entry font list; the browser receives verdana as the font-family for the list.
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            // Items go into the list's Items collection only after styling. The
            // SelectedIndexChanged handler is attached after the items exist.
            this.@__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtEventType_SelectedIndexChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Checkbox in the fourth toolbar cell, checked on first render. Each toggle fires an
        /// Anthem callback that raises CheckedChanged, handled by ChkStatus_CheckedChanged. Unlike
        /// the labels and the radio list, it does not set AutoUpdateAfterCallBack.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox @__BuildControlChkStatus() {
            Anthem.CheckBox @__ctrl;
            @__ctrl = new Anthem.CheckBox();
            base.ChkStatus = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkStatus";
            @__ctrl.Checked = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Text = "Seulement Ouvert";
            @__ctrl.CheckedChanged += new System.EventHandler(this.ChkStatus_CheckedChanged);
            return @__ctrl;
        }
        
        /// <summary>
        /// Menu in the rightmost, right-aligned toolbar cell. Only its ID, skin and click handler
        /// are set here, and no items are added. A click on any item goes to MEvents_MenuItemClick.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private skmMenu.Menu @__BuildControlMEvents() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            base.MEvents = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MEvents";
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MEvents_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Toolbar container, 974px wide to match the scrolling div below it. It holds a one-row
        /// table of five cells: the seven image buttons (250px), the three labels, the radio list
        /// (300px), the checkbox, and the menu aligned right. AutoUpdateAfterCallBack re-renders
        /// the whole panel, children included, after each Anthem callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            base.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // Casting to IParserAccessor lets the builder append children the way parsed markup
            // would. Each AddParsedSubObject call appends to the panel's Controls, so the order of
            // calls is the rendered order.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table, its row and the first cell. The closing tags come in later
            // literals, so removing or reordering any literal between here and the end breaks the
            // HTML.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n" +
                        "<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 974px;height: 20p" +
                        "x;\">\r\n    <tr>\r\n       <td style=\"height: 20px;width:250px\" valign=\"middle\">\r\n      " +
                        "      "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControlImgBtnExport();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl3;
            @__ctrl3 = this.@__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl5;
            @__ctrl5 = this.@__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl7;
            @__ctrl7 = this.@__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(@__ctrl7);
            // Closes the button cell and opens the label cell. That cell uses a 22px height and
            // top alignment, against 20px in the others.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n                <td style=\"height: 22p" +
                        "x;\" valign=\"top\" align=\"left\">\r\n            "));
            Anthem.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControlLblStatus();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(@__ctrl10);
            // Closes the label cell and opens the 300px centred cell that holds the radio list.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n\r\n        <td style=\" height: 20px;width:300p" +
                        "x\" align=\"center\" valign=\"middle\">\r\n        "));
            Anthem.RadioButtonList @__ctrl11;
            @__ctrl11 = this.@__BuildControlRbtEventType();
            @__parser.AddParsedSubObject(@__ctrl11);
            // Closes the radio cell and opens the centred cell for the checkbox.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\" height: 20px;\" align=\"center" +
                        "\" valign=\"middle\">\r\n        "));
            Anthem.CheckBox @__ctrl12;
            @__ctrl12 = this.@__BuildControlChkStatus();
            @__parser.AddParsedSubObject(@__ctrl12);
            // Closes the checkbox cell and opens the right-aligned cell for the menu.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"top\" style=\"height: 20px;\" al" +
                        "ign=\"right\">\r\n            "));
            skmMenu.Menu @__ctrl13;
            @__ctrl13 = this.@__BuildControlMEvents();
            @__parser.AddParsedSubObject(@__ctrl13);
            // Closes the last cell, the row and the table opened in the first literal of this
            // panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Status filter box, 155px wide, in a two-column-span cell of the filter row. Only its ID
        /// and width are set here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterStatus() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterStatus = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterStatus";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the status box. All nine filter buttons in the row are wired to the same
        /// ImgBtnFilter1_Click handler, so a change to that handler affects filtering for every
        /// column. Every filter button also carries access key F.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter0() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter0 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter0";
            @__ctrl.AccessKey = "F";
            // The handler is the shared ImgBtnFilter1_Click even though this button is
            // ImgBtnFilter0.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Date filter box. Its 100px plus the 20px button cell after it makes 120px, the same
        /// width as the grid's Date column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEventDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEventDate";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the date box; it sends clicks to the shared ImgBtnFilter1_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Event-label filter. 280px plus the 20px button cell makes 300px, the width of the grid's
        /// Event column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEventLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterEventLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEventLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the event-label box; it uses the shared ImgBtnFilter1_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter2";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Concerning-role filter. 130px plus its 20px button cell makes 150px, the width of the
        /// first Role column, which shows ConcerningRoleLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterConcerningRoleLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterConcerningRoleLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterConcerningRoleLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Its ID number, 5, does not follow the row's left-to-right order; the buttons are found
        /// by ID, not by number sequence.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Concerning-actor filter. 130 + 20 = 150px, the width of the Concerning column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterConcerningActorLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterConcerningActorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterConcerningActorLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the concerning-actor box, numbered 6; it uses the shared
        /// ImgBtnFilter1_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter6";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Calling-role filter. 130 + 20 = 150px, the width of the second Role column, which shows
        /// CallingRoleLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCallingRoleLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterCallingRoleLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCallingRoleLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the calling-role box, numbered 3; it uses the shared ImgBtnFilter1_Click
        /// handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter3";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Calling-actor filter. 130 + 20 = 150px, the width of the Calling column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterCallingActorLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterCallingActorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterCallingActorLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the calling-actor box, numbered 4; it uses the shared ImgBtnFilter1_Click
        /// handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter4";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Comment filter. 330 + 20 = 350px, the width of the Comment column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterComment() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterComment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterComment";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(330, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button after the comment box, numbered 8; it uses the shared ImgBtnFilter1_Click
        /// handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter8() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter8 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter8";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Event-mode filter, 85px. With its 20px button cell it takes 105px, against the 100px set
        /// for the EMode column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox @__BuildControlTxtFilterEventModeLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            base.TxtFilterEventModeLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterEventModeLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(85, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Last button in the filter row, numbered 9; it uses the shared ImgBtnFilter1_Click
        /// handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControlImgBtnFilter9() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            base.ImgBtnFilter9 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter9";
            @__ctrl.AccessKey = "F";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter row panel. It has a white background, is 20px high and 1640px wide (the grid's
        /// width), and holds one table row of box-and-button cell pairs, in the grid's column order
        /// from Status to EMode. The cell widths in the literal td styles are what fix the layout,
        /// so resizing a box means changing its td width as well.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel @__BuildControlPnllProjectFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            base.PnllProjectFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllProjectFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1640, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the filter table and the first cell, which spans two columns and is 155px wide
            // like the status box.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 2" +
                        "0px;width:1640px\">\r\n        <tr>\r\n        <td colspan=\"2\" style=\"width: 155p" +
                        "x; height: 20px\">        \r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl1;
            @__ctrl1 = this.@__BuildControlTxtFilterStatus();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\" align=\"center\" style=\"wi" +
                        "dth: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.@__BuildControlImgBtnFilter0();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td colspan=\"2\" style=\"width: 100px; heigh" +
                        "t: 20px\">        \r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.@__BuildControlTxtFilterEventDate();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=\"w" +
                        "idth: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.@__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 280px; height: 20px\">\r" +
                        "\n            "));
            AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.@__BuildControlTxtFilterEventLabel();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=\"w" +
                        "idth: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.@__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 130px; height: 20px\">\r" +
                        "\n            "));
            AnthemExtensions.FilterTextBox @__ctrl7;
            @__ctrl7 = this.@__BuildControlTxtFilterConcerningRoleLabel();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=\"w" +
                        "idth: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.@__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r" +
                        "\n            "));
            AnthemExtensions.FilterTextBox @__ctrl9;
            @__ctrl9 = this.@__BuildControlTxtFilterConcerningActorLabel();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"cente" +
                        "r\" style=\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl10;
            @__ctrl10 = this.@__BuildControlImgBtnFilter6();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        \r\n        <td style=\"width: 130p" +
                        "x; height: 20px\">\r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl11;
            @__ctrl11 = this.@__BuildControlTxtFilterCallingRoleLabel();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=\"w" +
                        "idth: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.@__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r" +
                        "\n            "));
            AnthemExtensions.FilterTextBox @__ctrl13;
            @__ctrl13 = this.@__BuildControlTxtFilterCallingActorLabel();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"cente" +
                        "r\" style=\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl14;
            @__ctrl14 = this.@__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 330px; height: 20px\">\r" +
                        "\n            "));
            AnthemExtensions.FilterTextBox @__ctrl15;
            @__ctrl15 = this.@__BuildControlTxtFilterComment();
            @__parser.AddParsedSubObject(@__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td> \r\n         <td valign=\"middle\" align=\"center" +
                        "\" style=\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl16;
            @__ctrl16 = this.@__BuildControlImgBtnFilter8();
            @__parser.AddParsedSubObject(@__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>     \r\n        <td style=\"width: 85px; hei" +
                        "ght: 20px\">\r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl17;
            @__ctrl17 = this.@__BuildControlTxtFilterEventModeLabel();
            @__parser.AddParsedSubObject(@__ctrl17);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=" +
                        "\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl18;
            @__ctrl18 = this.@__BuildControlImgBtnFilter9();
            @__parser.AddParsedSubObject(@__ctrl18);
            // Closes the row and the table opened in the first literal of this panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>   \r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Mail button created fresh for every grid row. TemplateControl = this makes lookups
        /// through that property, such as URL resolution, use this user control rather than the
        /// row. Each row's button gets the same ID, ImgBtnMailing, which stays unique because every
        /// GridViewRow is a naming container. Row_Mailing can reach the row through the sender's
        /// NamingContainer.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control9() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnSendMailGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnMailing";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Mailing);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the mail column. The grid calls it through the template builder once
        /// per data row, passing that row's cell, which gets the button surrounded by whitespace
        /// literals.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control8(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control9();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Fixes the mail column at 20px, one of four 20px icon columns that together take 80px of
        /// the grid's width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control10(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 0. Its ItemTemplate is a CompiledBindableTemplateBuilder around
        /// __BuildControl__control8. The null second argument means no method extracts two-way
        /// bound values, so this column feeds nothing back to the data source.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control7() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control8), null);
            this.@__BuildControl__control10(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Edit button built per row. It follows the same TemplateControl and naming-container
        /// rules as the mail button, and clicks go to Row_Editing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control13() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnEditGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEdit";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Editing);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the edit column, run once per data row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control12(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control13();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Edit column width, 20px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control14(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 1, the edit template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control11() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control12), null);
            this.@__BuildControl__control14(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Delete button built per row, using the ImgBtnDeleteGrid skin; clicks go to Row_Deleting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control17() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "ImgBtnDeleteGrid";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDelete";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Deleting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the delete column, run once per data row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control16(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control17();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Delete column width, 20px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control18(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 2, the delete template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control15() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control16), null);
            this.@__BuildControl__control18(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Close button built per row. No SkinID is set, so only the theme's default ImageButton
        /// skin applies, if the theme has one. The 15x15px size is set afterwards and overrides any
        /// size from that skin. Clicks go to Row_Closing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton @__BuildControl__control21() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnClosed";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(15, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(15, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.Row_Closing);
            return @__ctrl;
        }
        
        /// <summary>
        /// Template body for the close column, run once per data row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control20(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.ImageButton @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control21();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Close column width, 20px; it is the last of the four icon columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control22(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 3, the close template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField @__BuildControl__control19() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control20), null);
            this.@__BuildControl__control22(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Zero width for the EventKey cells; the column is hidden anyway.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control24(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 4. Visible false keeps the column out of the rendered table, but its cell
        /// still takes index 4 in each row's Cells. EventKey is also the first entry in
        /// DataKeyNames, so handlers can read each row's key from DataKeys without the column being
        /// shown.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control23() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventKey";
            @__ctrl.Visible = false;
            @__ctrl.SortExpression = "EventKey";
            @__ctrl.HeaderText = "";
            this.@__BuildControl__control24(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Grid column 5 and the only visible bound column without a width. The fixed widths add up
        /// to 1550px (80 + 120 + 300 + 4 × 150 + 350 + 100), which leaves about 90px of the 1640px
        /// grid for Status before borders and padding.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control25() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "StatusLabel";
            @__ctrl.SortExpression = "StatusLabel";
            @__ctrl.HeaderText = "Status";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control27(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 6. It shows the preformatted EventDateLabel but sorts by EventDate, so
        /// GVEvents_Sorting receives EventDate as the sort expression, not the display field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control26() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventDateLabel";
            @__ctrl.SortExpression = "EventDate";
            @__ctrl.HeaderText = "Date";
            this.@__BuildControl__control27(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control29(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 7, 300px wide. EventLabel is also the third DataKeyNames entry, so its value
        /// is available per row even without reading the cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control28() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventLabel";
            @__ctrl.HeaderText = "Event";
            @__ctrl.SortExpression = "EventLabel";
            this.@__BuildControl__control29(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control31(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 8. Its header is Role, the same text as column 10, so code must tell the two
        /// apart by index or by DataField, not by header text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control30() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConcerningRoleLabel";
            @__ctrl.SortExpression = "ConcerningRoleLabel";
            @__ctrl.HeaderText = "Role";
            this.@__BuildControl__control31(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control33(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 9, 150px wide, showing ConcerningName under the header Concerning.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control32() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConcerningName";
            @__ctrl.HeaderText = "Concerning";
            @__ctrl.SortExpression = "ConcerningName";
            this.@__BuildControl__control33(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control35(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 10, the second Role header, bound to CallingRoleLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control34() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "CallingRoleLabel";
            @__ctrl.SortExpression = "CallingRoleLabel";
            @__ctrl.HeaderText = "Role";
            this.@__BuildControl__control35(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control37(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 11, 150px wide, showing CallingName.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control36() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "CallingName";
            @__ctrl.HeaderText = "Calling";
            @__ctrl.SortExpression = "CallingName";
            this.@__BuildControl__control37(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control39(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(350, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 12, the widest at 350px, showing Comment.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control38() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Comment";
            @__ctrl.HeaderText = "Comment";
            @__ctrl.SortExpression = "Comment";
            this.@__BuildControl__control39(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control41(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 13, 100px wide, showing EventModeLabel under the short header EMode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control40() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventModeLabel";
            @__ctrl.HeaderText = "EMode";
            @__ctrl.SortExpression = "EventModeLabel";
            this.@__BuildControl__control41(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control43(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Grid column 14, hidden. It has no SortExpression, so it can never be a sort target.
        /// StatusCode is the second DataKeyNames entry, which keeps its per-row value reachable
        /// through DataKeys.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField @__BuildControl__control42() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "StatusCode";
            @__ctrl.Visible = false;
            this.@__BuildControl__control43(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills Columns in display order: four 20px icon templates (mail, edit, delete, close),
        /// then eleven bound fields, 15 columns in all. Code that reads row.Cells by position
        /// depends on this order; for example Status is cell 5 and Date is cell 6, and inserting a
        /// column shifts every later index.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control6(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            System.Web.UI.WebControls.TemplateField @__ctrl1;
            @__ctrl1 = this.@__BuildControl__control7();
            @__ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.TemplateField @__ctrl2;
            @__ctrl2 = this.@__BuildControl__control11();
            @__ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.TemplateField @__ctrl3;
            @__ctrl3 = this.@__BuildControl__control15();
            @__ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.TemplateField @__ctrl4;
            @__ctrl4 = this.@__BuildControl__control19();
            @__ctrl.Add(@__ctrl4);
            System.Web.UI.WebControls.BoundField @__ctrl5;
            @__ctrl5 = this.@__BuildControl__control23();
            @__ctrl.Add(@__ctrl5);
            System.Web.UI.WebControls.BoundField @__ctrl6;
            @__ctrl6 = this.@__BuildControl__control25();
            @__ctrl.Add(@__ctrl6);
            System.Web.UI.WebControls.BoundField @__ctrl7;
            @__ctrl7 = this.@__BuildControl__control26();
            @__ctrl.Add(@__ctrl7);
            System.Web.UI.WebControls.BoundField @__ctrl8;
            @__ctrl8 = this.@__BuildControl__control28();
            @__ctrl.Add(@__ctrl8);
            System.Web.UI.WebControls.BoundField @__ctrl9;
            @__ctrl9 = this.@__BuildControl__control30();
            @__ctrl.Add(@__ctrl9);
            System.Web.UI.WebControls.BoundField @__ctrl10;
            @__ctrl10 = this.@__BuildControl__control32();
            @__ctrl.Add(@__ctrl10);
            System.Web.UI.WebControls.BoundField @__ctrl11;
            @__ctrl11 = this.@__BuildControl__control34();
            @__ctrl.Add(@__ctrl11);
            System.Web.UI.WebControls.BoundField @__ctrl12;
            @__ctrl12 = this.@__BuildControl__control36();
            @__ctrl.Add(@__ctrl12);
            System.Web.UI.WebControls.BoundField @__ctrl13;
            @__ctrl13 = this.@__BuildControl__control38();
            @__ctrl.Add(@__ctrl13);
            System.Web.UI.WebControls.BoundField @__ctrl14;
            @__ctrl14 = this.@__BuildControl__control40();
            @__ctrl.Add(@__ctrl14);
            System.Web.UI.WebControls.BoundField @__ctrl15;
            @__ctrl15 = this.@__BuildControl__control42();
            @__ctrl.Add(@__ctrl15);
        }
        
        /// <summary>
        /// Header row style: left-aligned text with the CSS classes ms-formlabel and FixedHeader.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control44(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Event grid, 1640px wide. AllowPaging is on but the built-in pager is hidden, so no pager
        /// links render and page changes have to come from code setting PageIndex. AllowSorting
        /// turns headers with a SortExpression into sort links that raise Sorting. DataKeyNames
        /// makes the grid keep EventKey, StatusCode and EventLabel for every row, readable in
        /// handlers as DataKeys[rowIndex]["EventKey"], even though two of those columns are hidden.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView @__BuildControlGVEvents() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            base.GVEvents = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVEvents";
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            @__ctrl.DataKeyNames = new string[] {
                    "EventKey",
                    "StatusCode",
                    "EventLabel"};
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1640, System.Web.UI.WebControls.UnitType.Pixel);
            // With AutoGenerateColumns off, only the 15 fields added by __BuildControl__control6
            // appear; extra columns in the bound data are ignored.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.LinkClick;
            @__ctrl.AscImage = "";
            @__ctrl.DescImage = "";
            @__ctrl.HidePagerOnOnePage = false;
            @__ctrl.TotalRecordString = "";
            @__ctrl.UseCoolPager = false;
            // Columns are added before the header style and before the handlers, so every field
            // exists by the time RowDataBound, SelectedIndexChanging or Sorting can fire.
            this.@__BuildControl__control6(@__ctrl.Columns);
            this.@__BuildControl__control44(@__ctrl.HeaderStyle);
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVEvents_RowDataBound);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVEvents_SelectedIndexChanging);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVEvents_Sorting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Root build. It adds the toolbar panel directly to the control, then opens a 974x170px
        /// div with overflow auto whose onscroll calls the client function setScrollPos1. Inside
        /// the div it places the filter panel and the grid, each 1640px wide, so their extra 666px
        /// of width (1640 − 974) and any rows past 170px scroll inside the div. The toolbar stays
        /// outside the div and so does not scroll.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_eventlist_ascx @__ctrl) {
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // Opens the scrolling div; the last literal in this method closes it, so the filter
            // panel and grid must stay between the two.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n" +
                        "<div id=\"div1\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; B" +
                        "ORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 170px; BORDER-BOTTOM-S" +
                        "TYLE: none\"  onscroll=\"setScrollPos1();\">\r\n "));
            Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnllProjectFilter();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            AnthemExtensions.GridView @__ctrl3;
            @__ctrl3 = this.@__BuildControlGVEvents();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Closes the div opened after the toolbar panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>"));
        }
        
        /// <summary>
        /// Runs the base initialization first, then hands the cached string resource to the control
        /// at offset 0, then builds every child with this instance as the root. Building the tree
        /// adds children each time it runs, so this is the only place it is called.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            base.SetStringResourcePointer(@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
