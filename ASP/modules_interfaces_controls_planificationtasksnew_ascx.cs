/*
 * Builds the control tree for the user control at
 * ~/Modules/Interfaces/Controls/PlanificationTasksNew.ascx. The tree is one outer panel holding
 * three panels: a menu with save and cancel image buttons, an HTML table with two label and
 * date-picker pairs above a project drop-down, and a scrollable detail panel with one label.
 * FrameworkInitialize calls __BuildControlTree, which calls __BuildControlPnlNewTask; each panel
 * builder then calls its children's builders and adds them, with literal markup between, through
 * IParserAccessor.AddParsedSubObject. Each builder also stores its new control in an inherited
 * field, so base-class code and click handlers can reach the controls.
 */
namespace ASP {
    using System.Drawing;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.SessionState;
    using System.Web.Security;
    using Anthem;
    using Privetec.Web.Controls;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_interfaces_controls_planificationtasksnew_ascx : Modules.Interfaces.Controls.Modules_Interfaces_Controls_PlanificationTasksNew {
        
        /// <summary>
        /// Static flag shared by every instance; the first constructed instance sets it to true and
        /// it stays true for the rest of the application domain.
        /// </summary>
        private static bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_interfaces_controls_planificationtasksnew_ascx() {
            // Ties each instance to its .ascx virtual path, which the framework uses to resolve
            // relative paths used inside the control.
            this.AppRelativeVirtualPath = "~/Modules/Interfaces/Controls/PlanificationTasksNew.ascx";
            // Only the first construction enters this branch; later instances see true and skip
            // it.
            if ((global::ASP.modules_interfaces_controls_planificationtasksnew_ascx.__initialized == false)) {
                global::ASP.modules_interfaces_controls_planificationtasksnew_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Creates the save image button and wires its Click event to ImgBtnSave_Click, a handler
        /// inherited from the base class.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnSave() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            // The field is assigned before any property is set, so it points to the same object
            // the panel later receives.
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            // The skin named just above is applied before ID and the other properties are set, so
            // values set after this call take precedence over the skin's values.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the cancel image button the same way as the save button, but with its own skin
        /// and the ImgBtnCancel_Click handler.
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
        /// Builds the 320 by 20 pixel, left-aligned menu strip; save is added before cancel, so
        /// save renders first, with whitespace literals between them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.ImageButton __ctrl1;
            __ctrl1 = this.__BuildControlImgBtnSave();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.ImageButton __ctrl2;
            __ctrl2 = this.__BuildControlImgBtnCancel();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the caption label above the begin-date picker; it starts with empty text, so it
        /// shows nothing unless other code sets Text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControlLblBeginDate() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblBeginDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBeginDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the begin-date picker. No SkinID is set, so ApplyStyleSheetSkin applies the
        /// theme's default skin for this control type, if one exists.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPBeginDate() {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPBeginDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPBeginDate";
            // Opens the calendar below and to the left of the picker, which keeps it from spilling
            // past the 320 pixel panel's right edge.
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Bottom_Left;
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the end-date caption label, styled with the same skin as the begin-date label
        /// and also starting empty.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControlLblEndDate() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEndDate = @__ctrl;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEndDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the end-date picker, configured the same way as the begin-date picker.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Privetec.Web.Controls.DatePicker __BuildControlDTPEndDate() {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPEndDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPEndDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Bottom_Left;
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the project drop-down at 195 pixels wide; it is built without items, so its list
        /// is empty unless other code fills it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.DropDownList __BuildControlDrpProject() {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpProject = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpProject";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(195D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 350 by 320 pixel panel that holds the date and project inputs in a
        /// single-column table, one control per row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlPatient() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlPatient = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlPatient";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(350D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The opening table tag lives in this first literal and is closed only in the last
            // one, so moving or removing a control means fixing the split markup to keep the tags
            // balanced.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n         <td style=\"width: 40px\">\r\n                "));
            Anthem.Label __ctrl1;
            __ctrl1 = this.__BuildControlLblBeginDate();
            __parser.AddParsedSubObject(__ctrl1);
            // Label cells are 40 pixels wide and input cells 165 pixels, giving the order begin
            // label, begin picker, end label, end picker, project list.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n         </tr>\r\n         <tr>\r\n           <td style=\"width: 165px\">\r\n               "));
            Privetec.Web.Controls.DatePicker __ctrl2;
            __ctrl2 = this.__BuildControlDTPBeginDate();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n         </tr>\r\n        \r\n        <tr>\r\n         <td style=\"width: 40px\">\r\n                "));
            Anthem.Label __ctrl3;
            __ctrl3 = this.__BuildControlLblEndDate();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n         </tr>\r\n         <tr>\r\n           <td style=\"width: 165px\">\r\n               "));
            Privetec.Web.Controls.DatePicker __ctrl4;
            __ctrl4 = this.__BuildControlDTPEndDate();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n         </tr>\r\n         <tr>\r\n           <td style=\"width: 165px\">\r\n           "));
            Anthem.DropDownList __ctrl5;
            __ctrl5 = this.__BuildControlDrpProject();
            __parser.AddParsedSubObject(__ctrl5);
            // Closes the last row and the table, which were opened in the first literal of this
            // panel.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n         </tr>\r\n    </table>\r\n    "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the detail label, white text on a 270 pixel width, starting empty.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControlLblDetail() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            // Anthem re-renders this label in the browser after every callback, so server-side
            // changes to its text show without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(270D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel, 320 pixels wide with no fixed height; ScrollBars.Auto adds
        /// scroll bars only when content overflows the rendered box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl1;
            __ctrl1 = this.__BuildControlLblDetail();
            __parser.AddParsedSubObject(__ctrl1);
            // The non-breaking space after the label keeps the panel from collapsing to nothing
            // while the label text is empty.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("&nbsp;\r\n        "));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the outer 400 by 320 pixel container, which has no SkinID and so takes only the
        /// default panel skin.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlNewTask() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlNewTask = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlNewTask";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(400D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(320D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.Panel __ctrl1;
            // Children are added in order menu, input panel, detail panel, which is their
            // top-to-bottom render order.
            __ctrl1 = this.__BuildControlPnlMenu();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.Panel __ctrl2;
            __ctrl2 = this.__BuildControlPnlPatient();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            Anthem.Panel __ctrl3;
            __ctrl3 = this.__BuildControlPnlDetail();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Receives the control itself as the parent and adds the outer panel as its only parsed
        /// child, so every inner control hangs beneath that one panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(global::ASP.modules_interfaces_controls_planificationtasksnew_ascx __ctrl) {
            Anthem.Panel @__ctrl1;
            @__ctrl1 = this.__BuildControlPnlNewTask();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
