/*
 * Builds the server-side control tree for the FollowUpSend user control at
 * ~/Modules/Projects/Controls/FollowUpSend.ascx and subscribes each interactive control to a
 * handler inherited from Modules.Projects.Controls.Modules_Projects_Controls_FollowUpSend.
 * FrameworkInitialize drives the work in a fixed order: first the base set-up, then the string
 * resource shared by all instances is registered, then __BuildControlTree builds five parts from
 * top to bottom. Those parts are a menu bar, a scrolling block holding a filter row and the
 * follow-up grid, a five-label detail panel and a message panel. Each __BuildControl method
 * creates one control, stores it in the matching inherited field, sets SkinID before applying the
 * skin and any other property after it, and returns it for its parent to add. Grid rows are built
 * later from templates, one checkbox and one hidden code label per row, and the label is filled
 * during data binding.
 */
namespace ASP {
    using System;
    using System.Diagnostics;
    using System.Drawing;
    using System.Globalization;
    using System.Resources;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.Caching;
    using System.Security.Cryptography;

    /// <summary>
    /// Adds no behaviour of its own beyond building controls and wiring events. Every response to a
    /// click, a sort, a row selection or a checkbox change runs in handler methods this class
    /// inherits, so changing what the control does means changing those handlers, not this class.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScope()]
    public class modules_projects_controls_followupsend_ascx : Modules.Projects.Controls.Modules_Projects_Controls_FollowUpSend {
        
        /// <summary>
        /// Static, so it is shared by every instance of this control in the application domain. It
        /// is raised by the first constructor run, and later instances then skip reading the string
        /// resource again.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Holds what ReadStringResource returned, shared by all instances. FrameworkInitialize
        /// passes it to SetStringResourcePointer with offset 0, so it has to be filled before any
        /// instance initializes, and the constructor does that before FrameworkInitialize can run.
        /// </summary>
        private static object __stringResource;

        /// <summary>
        /// Records the control's app-relative path so that relative paths used by the control
        /// resolve against the folder of its .ascx file. It then loads the class-wide string
        /// resource if no earlier instance has done so.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        public modules_projects_controls_followupsend_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/FollowUpSend.ascx";
            // Only an instance that finds the flag still false reads the resource, and the flag is
            // raised only after the field has been stored.
            if ((modules_projects_controls_followupsend_ascx.__initialized == false)) {
                modules_projects_controls_followupsend_ascx.__stringResource = this.ReadStringResource();
                modules_projects_controls_followupsend_ascx.__initialized = true;
            }
        }

        /// <summary>
        /// Builds the ImgBtnDebut image button and stores it in the inherited field first, so
        /// handlers can reach it through that field. SkinID has to be set before
        /// ApplyStyleSheetSkin, because that call chooses the skin by SkinID. Properties assigned
        /// after the call override whatever the skin set. Clicks run ImgBtnDebut_Click. Every other
        /// builder in this class follows the same order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnDebut() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnDebut = @__ctrl;
            @__ctrl.SkinID = "ImgBtnDebut";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnDebut";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnDebut_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnPrevPage with skin ID ImgBtnPagePrés, which differs from its control ID.
        /// Renaming one therefore does not rename the other, and a skin entry must carry this exact
        /// skin ID to style the button. Clicks run ImgBtnPrevPage_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnPrevPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrevPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPagePrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrevPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrevPage_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnPrés, whose field, control ID and skin ID all share the accented name. Any
        /// markup, skin or code that refers to it must spell the identifier with the same
        /// character. Clicks run ImgBtnPrés_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnPrés() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPrés = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPrés";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPrés";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPrés_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSuiv with a skin of the same name and sends its clicks to ImgBtnSuiv_Click.
        /// It is the fourth of the eight buttons placed in the menu's first cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnSuiv() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSuiv = @__ctrl;
            @__ctrl.SkinID = "ImgBtnSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSuiv";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSuiv_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnNextPage. Its skin ID, ImgBtnPAgeSuiv, is spelled as shown and differs from
        /// the control ID, so the theme entry has to use exactly this spelling. Clicks run
        /// ImgBtnNextPage_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnNextPage() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnNextPage = @__ctrl;
            @__ctrl.SkinID = "ImgBtnPAgeSuiv";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnNextPage";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnNextPage_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFin, the sixth button in the menu cell, with a skin of the same name.
        /// Clicks run ImgBtnFin_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnFin() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFin = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFin";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFin";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFin_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnSave with skin ImgBtn_mn_save. Clicks run ImgBtnSave_Click, and the button
        /// sits seventh in the menu's first cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnSave() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnCancel with skin ImgBtn_mn_cancel. It is the last of the eight buttons in
        /// the first menu cell, and clicks run ImgBtnCancel_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnCancel() {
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
        /// Builds the LblStatus label with the LblStandard skin. The 10px size and white colour are
        /// assigned after ApplyStyleSheetSkin, so they win over any size or colour the skin gives.
        /// AutoUpdateAfterCallBack makes Anthem send the label's new rendering back after each
        /// callback, so text a handler assigns during a callback appears without a full page
        /// postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblStatus() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblStatus = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblStatus";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblSeparator, an empty label 10px wide, with the same skin, font, colour and
        /// callback refresh as LblStatus. It sits between LblStatus and LblNbrItem in the status
        /// cell of the menu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblSeparator() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSeparator = @__ctrl;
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
        /// Builds LblNbrItem, the third label in the status cell. It uses the same skin, 10px white
        /// font and refresh after callbacks as LblStatus, and its text is left unset here.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblNbrItem() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblNbrItem = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = "LblNbrItem";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblSendData, a bold white label in the centre cell that starts with empty text.
        /// Unlike the three labels in the status cell, it does not set AutoUpdateAfterCallBack.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblSendData() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblSendData = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblSendData";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds DrpActor, a drop-down list 150px wide with a 10px font. It is created with no
        /// items and no AutoCallBack, so it holds no choices and raises no callback unless other
        /// code fills it and reads it on a later request.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlDrpActor() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpActor = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpActor";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// First radio item, with value FUP, selected when the list is built. No Text is set, and a
        /// ListItem with no text shows its Value, so this choice reads FUP unless code sets its
        /// text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private ListItem __BuildControl__control3() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "FUP";
            @__ctrl.Selected = true;
            return @__ctrl;
        }

        /// <summary>
        /// Second radio item, with value OPENEDFUP, which starts unselected. Like the first item,
        /// its visible text falls back to its value.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private ListItem __BuildControl__control4() {
            System.Web.UI.WebControls.ListItem @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.ListItem();
            @__ctrl.Value = "OPENEDFUP";
            return @__ctrl;
        }

        /// <summary>
        /// Adds the two radio items in order, so FUP is at index 0 and OPENEDFUP at index 1. Any
        /// code that reads SelectedIndex depends on this order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control2(System.Web.UI.WebControls.ListItemCollection __ctrl) {
            System.Web.UI.WebControls.ListItem __ctrl1 = this.__BuildControl__control3();
            __ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.ListItem __ctrl2 = this.__BuildControl__control4();
            __ctrl.Add(__ctrl2);
        }

        /// <summary>
        /// Builds RbtFollowUps. No SkinID is set, so ApplyStyleSheetSkin applies only a default
        /// skin for this control type, if the theme has one. AutoCallBack makes each change of
        /// selection start an Anthem callback, during which RbtFollowUps_SelectedIndexChanged runs.
        /// Flow layout with horizontal direction renders the choices side by side without a table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlRbtFollowUps() {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtFollowUps = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtFollowUps";
            @__ctrl.Font.Bold = true;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.AutoCallBack = true;
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            // The font family list holds the single name verdana. It is set after the skin,
            // together with the 11px size, so both override the skin.
            string[] __Items = new string[] {
                    "verdana"};
            @__ctrl.Font.Names = __Items;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            this.__BuildControl__control2(@__ctrl.Items);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.RbtFollowUps_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the 990 by 20 pixel menu bar as a plain Web Forms panel holding one HTML table.
        /// The table is written as literal fragments with controls placed between them. The first
        /// cell, 250px wide, holds the eight image buttons. The middle cell holds LblStatus,
        /// LblSeparator and LblNbrItem. The third cell, 500px wide and centred, holds LblSendData,
        /// DrpActor and RbtFollowUps. That leaves 990 − 250 − 500 = 240 pixels for the middle cell,
        /// which sets no width of its own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlPanelMenu() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PanelMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(990, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table, its row and the first cell. The matching closing tags come in later
            // literals, so any literal or control added or removed here must keep the fragments
            // balanced.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 990px; he" +
                        "ight: 20px\">\r\n        <tr>\r\n            <td style=\"width:250px\" align=\"left\">\r\n            "));
            System.Web.UI.Control __ctrl1 = this.__BuildControlImgBtnDebut();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl2 = this.__BuildControlImgBtnPrevPage();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl3 = this.__BuildControlImgBtnPrés();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl4 = this.__BuildControlImgBtnSuiv();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl5 = this.__BuildControlImgBtnNextPage();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl6 = this.__BuildControlImgBtnFin();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("  \r\n            "));
            System.Web.UI.Control __ctrl7 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl8 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(__ctrl8);
            // Closes the button cell and opens the status cell, which is 22px high, 2px more than
            // the panel and table heights of 20px.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"height: 22px;\" valign=\"top\" align=\"left\">\r\n     " +
                        "       "));
            System.Web.UI.Control __ctrl9 = this.__BuildControlLblStatus();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl10 = this.__BuildControlLblSeparator();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl11 = this.__BuildControlLblNbrItem();
            @__parser.AddParsedSubObject(__ctrl11);
            // Closes the status cell and opens the centred 500px cell that holds the send
            // controls.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 500px\" align=\"center\">" +
                        "\r\n                "));
            System.Web.UI.Control __ctrl12 = this.__BuildControlLblSendData();
            @__parser.AddParsedSubObject(__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            System.Web.UI.Control __ctrl13 = this.__BuildControlDrpActor();
            @__parser.AddParsedSubObject(__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                 "));
            System.Web.UI.Control __ctrl14 = this.__BuildControlRbtFollowUps();
            @__parser.AddParsedSubObject(__ctrl14);
            // Closes the last cell, the row and the table that were opened in the panel's first
            // literal.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds TxtFilterDate, the first filter box, 100px wide, with no skin ID and no events
        /// subscribed. Its text reaches the server only when a request or callback raised by
        /// another control posts it, for example one from the filter buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlTxtFilterDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterDate";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFilter1 with skin ImgBtnFilter. Its click runs ImgBtnFilter1_Click, the
        /// handler that all five filter buttons in the row share.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Despite its name, FilterTextLabel is a FilterTextBox input, not a label. It is 80px wide
        /// and placed in the second filter cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlFilterTextLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFilter2, which is also wired to ImgBtnFilter1_Click rather than to a
        /// handler of its own. Any change to that handler therefore affects all five filter
        /// buttons, and the sender argument is what tells them apart.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnFilter2() {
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
        /// Builds FilterTextDestination, a 260px filter box in the third pair, with no events of
        /// its own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlFilterTextDestination() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextDestination = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextDestination";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFilter3, which sends its click to the shared ImgBtnFilter1_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnFilter3() {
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
        /// Builds FilterTextpatient, a 260px filter box in the fourth pair. The lowercase p is part
        /// of both its ID and its field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlFilterTextpatient() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextpatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextpatient";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(260, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFilter4, which is also wired to the shared ImgBtnFilter1_Click handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnFilter4() {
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
        /// Builds FilterTextSource, 190px wide. Its surrounding cell sets only a height, so the
        /// box's own width decides the cell width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlFilterTextSource() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.FilterTextSource = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "FilterTextSource";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(190, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Builds ImgBtnFilter5, the last filter button, which is also handled by
        /// ImgBtnFilter1_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlImgBtnFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFilter5";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFilter1_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds a white Anthem panel, 990 by 20, with the CSS classes ms-formlabel and
        /// FixedFilter. Its table pairs each of five filter boxes with a filter button, in the
        /// order date, label, destination, patient, source, which follows the order of the visible
        /// bound columns in the grid below. The boxes take 100 + 80 + 260 + 260 + 190 = 890 pixels,
        /// and the button cells set no width. The panel itself is not flagged for automatic refresh
        /// after callbacks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlPnlFilter() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilter";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(990, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20p" +
                        "x\">\r\n            <tr>\r\n                <td style=\"width: 100px; height: 20p" +
                        "x\">\r\n                    "));
            System.Web.UI.Control __ctrl1 = this.__BuildControlTxtFilterDate();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">" +
                        "\r\n                    "));
            System.Web.UI.Control __ctrl2 = this.__BuildControlImgBtnFilter1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px\">\r" +
                        "\n                    "));
            System.Web.UI.Control __ctrl3 = this.__BuildControlFilterTextLabel();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">" +
                        "\r\n                    "));
            System.Web.UI.Control __ctrl4 = this.__BuildControlImgBtnFilter2();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 260px; height: 20p" +
                        "x\">\r\n                    "));
            System.Web.UI.Control __ctrl5 = this.__BuildControlFilterTextDestination();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">" +
                        "\r\n                    "));
            System.Web.UI.Control __ctrl6 = this.__BuildControlImgBtnFilter3();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 260px; he" +
                        "ight: 20px\">\r\n                    "));
            System.Web.UI.Control __ctrl7 = this.__BuildControlFilterTextpatient();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">" +
                        "\r\n                    "));
            System.Web.UI.Control __ctrl8 = this.__BuildControlImgBtnFilter4();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"height: 20px\">\r\n  " +
                        "                  "));
            System.Web.UI.Control __ctrl9 = this.__BuildControlFilterTextSource();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">" +
                        "\r\n                    "));
            System.Web.UI.Control __ctrl10 = this.__BuildControlImgBtnFilter5();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            return @__ctrl;
        }

        /// <summary>
        /// Builds ChkHeaderFlag, the header checkbox of the flag column, each time the grid
        /// instantiates its header template. TemplateControl is set to this user control, whose
        /// handler the CheckedChanged subscription points at. AutoCallBack starts a callback as
        /// soon as the box is ticked or cleared, and AutoUpdateAfterCallBack sends its rendering
        /// back afterwards, so a change a handler makes to Checked shows at once.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.CheckBox __BuildControl__control8() {
            AnthemExtensions.CheckBox @__ctrl;
            @__ctrl = new AnthemExtensions.CheckBox();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkHeaderFlag";
            @__ctrl.AutoCallBack = true;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.CheckedChanged += new System.EventHandler(this.ChkHeaderFlag_OnCheckedChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Body of the header template, adding whitespace, ChkHeaderFlag and whitespace to the
        /// header cell passed in. It runs each time the grid creates its header row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control7(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            AnthemExtensions.CheckBox __ctrl1 = this.__BuildControl__control8();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
        }

        /// <summary>
        /// Builds one ChkFlag checkbox per data row, unchecked when created. Every row's box has
        /// the same ID, and the IDs stay unique because each GridViewRow is a naming container.
        /// Code therefore finds a row's box through that row's FindControl, and in
        /// ChkFlag_OnCheckedChanged the row is the sender's NamingContainer. Each tick or untick
        /// raises a callback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.CheckBox __BuildControl__control10() {
            AnthemExtensions.CheckBox @__ctrl;
            @__ctrl = new AnthemExtensions.CheckBox();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkFlag";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Checked = false;
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.CheckedChanged += new System.EventHandler(this.ChkFlag_OnCheckedChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Body of the item template, which places one ChkFlag between whitespace. It is called
        /// once for each data row the grid creates.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control9(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            AnthemExtensions.CheckBox __ctrl1 = this.__BuildControl__control10();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
        }

        /// <summary>
        /// Item cells of the flag column are 20px wide and right-aligned. The header style that
        /// follows sets the same values, so the header and item cells line up.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control11(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control12(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }

        /// <summary>
        /// Builds the flag column, with ChkHeaderFlag in its header template and ChkFlag in its
        /// item template. The item template is bindable but is given no extract method (null), so
        /// no two-way bound values are read back out of it. A header sort on this column raises
        /// Sorting with the expression Flag.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control6() {
            TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.HeaderTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control7));
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control9), null);
            @__ctrl.SortExpression = "Flag";
            this.__BuildControl__control11(@__ctrl.ItemStyle);
            this.__BuildControl__control12(@__ctrl.HeaderStyle);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control14(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }

        /// <summary>
        /// Builds the date column, which shows FollowupDateLabel but has the sort expression
        /// FollowupDate. Clicking its header therefore passes FollowupDate, not the displayed
        /// field, to GVFollowUpsManagment_Sorting. The header text is the raw field name unless
        /// code replaces it. Item cells are 100px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control13() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupDateLabel";
            @__ctrl.HeaderText = "FollowupDateLabel";
            @__ctrl.SortExpression = "FollowupDate";
            this.__BuildControl__control14(@__ctrl.ItemStyle);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control16(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }

        /// <summary>
        /// Builds the FollowupLabel column, whose data field, header text and sort expression are
        /// all FollowupLabel. Item cells are 100px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control15() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupLabel";
            @__ctrl.HeaderText = "FollowupLabel";
            @__ctrl.SortExpression = "FollowupLabel";
            this.__BuildControl__control16(@__ctrl.ItemStyle);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control18(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
        }

        /// <summary>
        /// Builds the DestinationInformation column, whose sort expression matches its field. Item
        /// cells are 280px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control17() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DestinationInformation";
            @__ctrl.HeaderText = "DestinationInformation";
            @__ctrl.SortExpression = "DestinationInformation";
            this.__BuildControl__control18(@__ctrl.ItemStyle);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control20(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
        }

        /// <summary>
        /// Builds the PatientInformation column, 280px wide, sorted by its own field name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control19() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientInformation";
            @__ctrl.HeaderText = "PatientInformation";
            @__ctrl.SortExpression = "PatientInformation";
            this.__BuildControl__control20(@__ctrl.ItemStyle);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control22(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
        }

        /// <summary>
        /// Builds the PatientCode column. Visible is false, so its cells are not rendered. Each
        /// row's patient code is still kept in the grid's DataKeys through DataKeyNames, whether or
        /// not this column is shown.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control21() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.Visible = false;
            @__ctrl.DataField = "PatientCode";
            @__ctrl.HeaderText = "PatientCode";
            @__ctrl.SortExpression = "PatientCode";
            this.__BuildControl__control22(@__ctrl.ItemStyle);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the SourceInformation column, which has no item width. The grid is 990px and the
        /// other visible widths add up to 20 + 100 + 100 + 280 + 280 + 0 = 780, so about 210 pixels
        /// are left for this column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control23() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SourceInformation";
            @__ctrl.HeaderText = "SourceInformation";
            @__ctrl.SortExpression = "SourceInformation";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the hidden InitialSourceInformation column. It is bound and sortable by name but
        /// not rendered, and it has no width style.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control24() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.Visible = false;
            @__ctrl.DataField = "InitialSourceInformation";
            @__ctrl.HeaderText = "InitialSourceInformation";
            @__ctrl.SortExpression = "InitialSourceInformation";
            return @__ctrl;
        }

        /// <summary>
        /// Builds the LblFollowupCode label in each row's last column. Visible false keeps it out
        /// of the rendered HTML, but the control and the Text it gets during binding still exist on
        /// the server, so handlers can read a row's FollowupCode from it through FindControl.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControl__control27() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFollowupCode";
            ((System.Web.UI.Control)(@__ctrl)).Visible = false;
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control27);
            return @__ctrl;
        }

        /// <summary>
        /// Runs when a row's label is data-bound. Eval reads FollowupCode from the data item being
        /// bound at that moment, and Convert.ToString with the current culture turns it into text,
        /// so a null value becomes an empty string. The lookup goes by name, so a data source
        /// without a FollowupCode field or property makes Eval throw during binding.
        /// </summary>
        public void __DataBinding__control27(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl;
            @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.IDataItemContainer Container;
            Container = ((System.Web.UI.IDataItemContainer)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(this.Eval("FollowupCode"), System.Globalization.CultureInfo.CurrentCulture);
        }

        /// <summary>
        /// Body of the last column's item template. It places LblFollowupCode between whitespace
        /// once for each data row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control26(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl1 = this.__BuildControl__control27();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
        }

        /// <summary>
        /// Asks for zero width with right alignment on the item cells, and the header style below
        /// does the same. The column's only content is the hidden label, so it takes as little room
        /// as the browser allows.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control28(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control29(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
        }

        /// <summary>
        /// Builds the last column, which holds only LblFollowupCode. It has no header text, and
        /// FollowupCode is its sort expression.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.DataControlField __BuildControl__control25() {
            TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control26), null);
            @__ctrl.SortExpression = "FollowupCode";
            this.__BuildControl__control28(@__ctrl.ItemStyle);
            this.__BuildControl__control29(@__ctrl.HeaderStyle);
            return @__ctrl;
        }

        /// <summary>
        /// Adds the nine columns in display order, indexes 0 to 8: flag, FollowupDateLabel,
        /// FollowupLabel, DestinationInformation, PatientInformation, PatientCode (hidden),
        /// SourceInformation, InitialSourceInformation (hidden), then the FollowupCode template.
        /// Hidden columns still take an index in each row's cells, so code that reads cells by
        /// position depends on this order, and inserting a column shifts every later index.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control5(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.DataControlField __ctrl1 = this.__BuildControl__control6();
            __ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.DataControlField __ctrl2 = this.__BuildControl__control13();
            __ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.DataControlField __ctrl3 = this.__BuildControl__control15();
            __ctrl.Add(__ctrl3);
            System.Web.UI.WebControls.DataControlField __ctrl4 = this.__BuildControl__control17();
            __ctrl.Add(__ctrl4);
            System.Web.UI.WebControls.DataControlField __ctrl5 = this.__BuildControl__control19();
            __ctrl.Add(__ctrl5);
            System.Web.UI.WebControls.DataControlField __ctrl6 = this.__BuildControl__control21();
            __ctrl.Add(__ctrl6);
            System.Web.UI.WebControls.DataControlField __ctrl7 = this.__BuildControl__control23();
            __ctrl.Add(__ctrl7);
            System.Web.UI.WebControls.DataControlField __ctrl8 = this.__BuildControl__control24();
            __ctrl.Add(__ctrl8);
            System.Web.UI.WebControls.DataControlField __ctrl9 = this.__BuildControl__control25();
            __ctrl.Add(__ctrl9);
        }

        /// <summary>
        /// Header cells of the grid get the CSS classes ms-formlabel and FixedHeader and are
        /// left-aligned.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control30(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }

        /// <summary>
        /// Builds the Anthem-based grid, 990px wide, with only the columns defined here, since
        /// AutoGenerateColumns is false. Sorting and paging are enabled, but the built-in pager is
        /// hidden, so no pager links are rendered and any change of page index has to come from
        /// code. DataKeyNames holds PatientCode, so DataKeys[i] gives the patient code of row i.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlGVFollowUpsManagment() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVFollowUpsManagment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVFollowUpsManagment";
            @__ctrl.AllowSorting = true;
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AscImage = "";
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.DescImage = "";
            @__ctrl.HidePagerOnOnePage = false;
            string[] __Items = new string[] {
                    "PatientCode"};
            @__ctrl.DataKeyNames = __Items;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.SingleClick;
            @__ctrl.TotalRecordString = "";
            @__ctrl.UseCoolPager = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(990, System.Web.UI.WebControls.UnitType.Pixel);
            // Columns are added before the header style and the event subscriptions, so all nine
            // fields are in place before the grid can bind or raise events.
            this.__BuildControl__control5(@__ctrl.Columns);
            this.__BuildControl__control30(@__ctrl.HeaderStyle);
            // RowDataBound fires for each row after that row's controls are bound, so the handler
            // sees LblFollowupCode already holding its text.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVFollowUpsManagment_RowDataBound);
            // Sorting hands the handler the clicked column's sort expression, for example
            // FollowupDate for the date column.
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVFollowUpsManagment_Sorting);
            // SelectedIndexChanging fires before the selection changes. Its arguments carry the
            // new index and a Cancel flag that can stop the change.
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVFollowUpsManagment_SelectedIndexChanging);
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail1, the first of five detail labels that share the LblStandard skin and
        /// start with empty text. They are placed in PnlDetailPatient and get no refresh flag of
        /// their own.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblDetail1() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail1 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail1";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail2 for the second cell of the detail table, empty when built.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblDetail2() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail2 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail2";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail3 for the third, 240px cell of the detail table.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblDetail3() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail3 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail3";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail4 for the fourth and widest cell of the detail table, 274px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblDetail4() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail4 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail4";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail5, which fills the detail table's second row, spanning all four columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblDetail5() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail5 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail5";
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Builds an Anthem panel, 990 by 155, flagged with AutoUpdateAfterCallBack, so after a
        /// callback Anthem sends back the whole panel, including the five labels inside it. Its
        /// table is 974px wide, and the first row's cells add up to exactly that: 230 + 230 + 240 +
        /// 274 = 974, each cell holding one detail label. A second row spans all four columns for
        /// LblDetail5. The leading br moves the table down inside the panel's fixed height.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlPnlDetailPatient() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDetailPatient = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetailPatient";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(155, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(990, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <br />\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" styl" +
                        "e=\"width: 974px; height: 155px\">\r\n            <tr>\r\n                <td style=\"w" +
                        "idth: 230px\" height=\"127px\" valign=\"top\">\r\n                    "));
            System.Web.UI.Control __ctrl1 = this.__BuildControlLblDetail1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n               " +
                        " </td>\r\n                <td style=\"width: 230px\" height=\"127px\" valign=\"t" +
                        "op\">\r\n                    "));
            System.Web.UI.Control __ctrl2 = this.__BuildControlLblDetail2();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n               " +
                        " </td>\r\n                <td style=\"width: 240px\" height=\"127px\" valign=\"t" +
                        "op\">\r\n                    "));
            System.Web.UI.Control __ctrl3 = this.__BuildControlLblDetail3();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n               " +
                        " </td>\r\n                <td style=\"width: 274px\" height=\"127px\" valign=\"t" +
                        "op\">\r\n                    "));
            System.Web.UI.Control __ctrl4 = this.__BuildControlLblDetail4();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                " +
                        "</td>\r\n            </tr>\r\n            <tr>\r\n                <td colspan=\"4\" " +
                        "height=\"20px\" valign=\"top\">\r\n                "));
            System.Web.UI.Control __ctrl5 = this.__BuildControlLblDetail5();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                " +
                        "</td>\r\n            </tr>\r\n        </table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Builds LblDetail as a plain Web Forms label, not an Anthem one, using 11px verdana in
        /// red. Visible is set to true explicitly.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlLblDetail() {
            System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            string[] __Items = new string[] {
                    "verdana"};
            @__ctrl.Font.Names = __Items;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds a plain panel, 990 by 20, with automatic scroll bars, so text longer than the
        /// strip scrolls inside it instead of making the page taller. Neither this panel nor
        /// LblDetail carries Anthem's refresh-after-callback flag.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.Control __BuildControlPnlDetail() {
            System.Web.UI.WebControls.Panel @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(990, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.Control __ctrl1 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds the top-level parts in render order: the menu bar, then a div that holds the filter
        /// row and the grid, then the patient detail panel and the message panel. Each
        /// AddParsedSubObject call appends a child, so the order of the calls is the order on the
        /// page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(modules_projects_controls_followupsend_ascx __ctrl) {
            System.Web.UI.Control __ctrl1 = this.__BuildControlPanelMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(__ctrl1);
            // Opens the div that holds the filter panel and the grid. Both share its 225px height
            // and scroll together inside it, and every scroll calls the client-side function
            // setScrollPos1.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n <div id=\"div1\" style=\"overflow: auto; width: 990px; border-top-style:" +
                        " none; border-right-style: none;\r\n    border-left-style: none; height: 22" +
                        "5px; border-bottom-style: none\" onscroll=\"setScrollPos1();\">\r\n    "));
            System.Web.UI.Control __ctrl2 = this.__BuildControlPnlFilter();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            System.Web.UI.Control __ctrl3 = this.__BuildControlGVFollowUpsManagment();
            @__parser.AddParsedSubObject(__ctrl3);
            // Closes that div, so the detail panels that follow sit below the scrolling area and
            // stay outside it.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    </div>\r\n"));
            System.Web.UI.Control __ctrl4 = this.__BuildControlPnlDetailPatient();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            System.Web.UI.Control __ctrl5 = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }

        /// <summary>
        /// Runs the set-up steps in a fixed order: base set-up, then registration of the shared
        /// string resource at offset 0, then building the whole control tree into this control. The
        /// resource has to be loaded already, and the constructor does that before this method can
        /// run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(modules_projects_controls_followupsend_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
