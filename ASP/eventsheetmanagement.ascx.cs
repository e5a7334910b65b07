/*
 * Builds the complete server control tree of a user control for editing an event sheet. The tree
 * has a menu bar with save, cancel and validate image buttons, a form panel with labels, drop-down
 * lists, date pickers, check box lists, a radio list, a treatment grid and a disease list box, and
 * a detail panel that holds a red message label. The constructor loads a string resource once into
 * static fields, then FrameworkInitialize points the control at that resource and calls
 * __BuildControlTree, which calls one builder per panel. Each panel builder calls one builder per
 * child control. Builders store controls in inherited fields and wire events to inherited
 * handlers, so the base class works with these same instances.
 */
using Modules.Projects.Controls;
using System;
using System.Data.Sql;
using System.Data.SqlClient;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace ASP
{
    /// <summary>
    /// The class derives from the event sheet code-behind type. The fields it assigns (ImgBtnSave,
    /// PnlSheet, GVTreatment and the rest) and the event handlers it subscribes are all inherited
    /// from that base, because none of them is declared in this class. The tree built here is
    /// therefore what the base class reads and changes at run time.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScope]
    public class modules_projects_controls_eventsheetmanagement_ascx : Modules.Projects.Controls.Modules_Projects_Controls_EventSheetManagement
    {
        /// <summary>
        /// Creates the save button. SkinID is set before ApplyStyleSheetSkin, so the theme skin
        /// with that ID is the one applied. Properties set after the call, such as ID and
        /// AutoUpdateAfterCallBack, are applied on top of the skin's values. The instance goes into
        /// the inherited field before it is returned, so base class code can reach it once the tree
        /// exists.
        /// </summary>
        private Anthem.ImageButton __BuildControlImgBtnSave()
        {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnSave = @__ctrl;
            @__ctrl.SkinID = "ImgBtn_mn_save";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnSave";
            // With AutoUpdateAfterCallBack, the Anthem button is re-rendered in the browser after
            // a callback, so changes the server makes to it while handling one appear without a
            // full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            // Click is routed to the inherited ImgBtnSave_Click. The subscription is made while
            // the tree is built during FrameworkInitialize, which is early enough that it exists
            // before postback events are raised.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnSave_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the cancel button with the same skin-then-properties order as the save button,
        /// using its own skin ID and the ImgBtnCancel_Click handler. It does not set
        /// AutoUpdateAfterCallBack, so unlike save and validate it is not flagged for re-rendering
        /// after a callback.
        /// </summary>
        private Anthem.ImageButton __BuildControlImgBtnCancel()
        {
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
        /// Caption label in the middle cell of the menu bar. The white color and bold font are set
        /// after the skin, so they override whatever the LblStandard skin defines for those two
        /// properties. Its Text is not set here, so the caption comes from the skin or from base
        /// class code.
        /// </summary>
        private Anthem.Label __BuildControlLblProject()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblProject = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProject";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Second label in the same menu cell as LblProject. It has the same skin and white color
        /// but is not bold. Its text is left for other code to fill.
        /// </summary>
        private Anthem.Label __BuildControlLblDataProject()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataProject = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataProject";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            return @__ctrl;
        }

        /// <summary>
        /// Validate button, the only control in the right-aligned cell of the menu table. It has
        /// AutoUpdateAfterCallBack like the save button, and its Click goes to the inherited
        /// ImgBtnValidate_Click.
        /// </summary>
        private Anthem.ImageButton __BuildControlImgBtnValidate()
        {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnValidate = @__ctrl;
            @__ctrl.SkinID = "ImgBtnValidate";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ID = "ImgBtnValidate";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnValidate_Click);
            return @__ctrl;
        }

        /// <summary>
        /// Builds the menu bar: a 700 by 20 pixel panel whose content is a one-row table written as
        /// literal HTML around the child controls. The literals are split in the middle of
        /// elements, so a cell opened in one literal is only closed in a later one, after the child
        /// controls are added. Editing one fragment means checking its partner as well. The cell
        /// widths of 100, 200 and 350 pixels add up to 650 of the table's 700.
        /// </summary>
        private Anthem.Panel __BuildControlPanelEditMenu()
        {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PanelEditMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PanelEditMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(700D, System.Web.UI.WebControls.UnitType.Pixel);
            // Casting to IParserAccessor exposes AddParsedSubObject, which appends each object to
            // the panel's child controls in call order. That call order is also the render order,
            // so literals and controls must stay interleaved exactly as written.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 70" +
                        "0px; height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 10" +
                        "0px\" align=\"left\">\r\n             "));
            Anthem.ImageButton __ctrl0;
            // Save and cancel share the first cell and are separated only by a whitespace literal.
            // Moving either call would move that button outside the cell.
            __ctrl0 = this.__BuildControlImgBtnSave();
            @__parser.AddParsedSubObject(__ctrl0);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             "));
            Anthem.ImageButton __ctrl1;
            __ctrl1 = this.__BuildControlImgBtnCancel();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n            <td style=\"width: 200px\">\r\n            "));
            Anthem.Label __ctrl2;
            // The two project labels are added back to back with no literal between them, so their
            // texts render next to each other in the middle cell.
            __ctrl2 = this.__BuildControlLblProject();
            @__parser.AddParsedSubObject(__ctrl2);
            Anthem.Label __ctrl3;
            __ctrl3 = this.__BuildControlLblDataProject();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 350px\" align=\"right" +
                        "\">\r\n             "));
            Anthem.ImageButton __ctrl4;
            // The validate button sits in the last cell, and the literal after it closes that
            // cell, the row and the table that the first literal opened.
            __ctrl4 = this.__BuildControlImgBtnValidate();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>            \r\n        </tr>\r\n    </table>\r\n" +
                        ""));
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the sheet type list. It sits in the first row of the sheet table, with
        /// a line break literal between it and the list.
        /// </summary>
        private Anthem.Label __BuildControlLblFicheType()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblFicheType = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblFicheType";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Event";
            return @__ctrl;
        }

        /// <summary>
        /// Sheet type list. AutoCallBack makes a selection change start an Anthem callback at once,
        /// and SelectedIndexChanged routes that callback to the inherited
        /// DrpFicheType_SelectedIndexChanged. The font size is a 9 pixel Unit wrapped in a
        /// FontUnit. The width is fixed at 300 pixels, like DrpEvent and DrpIncrimineProduct.
        /// </summary>
        private Anthem.DropDownList __BuildControlDrpFicheType()
        {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpFicheType = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpFicheType";
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpFicheType_SelectedIndexChanged);
            return @__ctrl;
        }

        private Anthem.Label __BuildControlLblEvent()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEvent = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEvent";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Event";
            return @__ctrl;
        }

        /// <summary>
        /// Event list. Unlike DrpFicheType and DrpPatient, it has no AutoCallBack and no change
        /// handler. Its selection therefore reaches the server only with the next request that
        /// another control or button starts. In the markup a red asterisk literal follows it.
        /// </summary>
        private Anthem.DropDownList __BuildControlDrpEvent()
        {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpEvent = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpEvent";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(9D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the call date. The literal after it places a red asterisk and a line
        /// break before the picker.
        /// </summary>
        private Anthem.Label __BuildControlLblCallDate()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblCallDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCallDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Call Date";
            return @__ctrl;
        }

        /// <summary>
        /// The date picker gets no SkinID, so ApplyStyleSheetSkin applies the theme's default skin
        /// for that control type, if one exists. CalendarPosition is set to its Left option. The
        /// other four date pickers in this tree use the same setup.
        /// </summary>
        private Privetec.Web.Controls.DatePicker __BuildControlDTPCallDate()
        {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPCallDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPCallDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Left;
            return @__ctrl;
        }

        private Anthem.Label __BuildControlLblPatient()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblPatient = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPatient";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Patient";
            return @__ctrl;
        }

        /// <summary>
        /// Patient list. AutoCallBack and SelectedIndexChanged send a selection change to the
        /// inherited DrpPatient_SelectedIndexChanged. No width is set, so its size comes from the
        /// DrpStandard skin or from the rendered items. LblPatientInfo in the next cell has
        /// AutoUpdateAfterCallBack, which is what lets that handler's change to the label show
        /// after this callback.
        /// </summary>
        private Anthem.DropDownList __BuildControlDrpPatient()
        {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpPatient = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpPatient";
            @__ctrl.AutoCallBack = true;
            @__ctrl.SelectedIndexChanged += new System.EventHandler(this.DrpPatient_SelectedIndexChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Label in the right-hand cell next to the patient list. Because AutoUpdateAfterCallBack
        /// is set, text assigned on the server during any Anthem callback is sent back and redrawn
        /// without a full page postback.
        /// </summary>
        private Anthem.Label __BuildControlLblPatientInfo()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblPatientInfo = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPatientInfo";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// Comment caption. Unlike the other captions on the sheet it is not bold, and no required
        /// marker follows it.
        /// </summary>
        private Anthem.Label __BuildControlLblComment()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblComment = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblComment";
            @__ctrl.Text = "Comment";
            return @__ctrl;
        }

        /// <summary>
        /// Comment box, multi-line and sized at 300 by 20 pixels. The cell holding it spans both
        /// columns of its row, through the colspan in the literal before the caption.
        /// </summary>
        private Anthem.TextBox __BuildControlTxtComment()
        {
            Anthem.TextBox @__ctrl;
            @__ctrl = new Anthem.TextBox();
            this.TxtComment = @__ctrl;
            @__ctrl.SkinID = "TxtStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtComment";
            @__ctrl.MaxLength = 250;
            @__ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the begin date. The next literal adds a red required asterisk before
        /// the line break.
        /// </summary>
        private Anthem.Label __BuildControlLblBeginEventDate()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblBeginEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblBeginEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Begin Date";
            return @__ctrl;
        }

        /// <summary>
        /// Begin date picker, configured like DTPCallDate.
        /// </summary>
        private Privetec.Web.Controls.DatePicker __BuildControlDTPBeginEventDate()
        {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPBeginEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPBeginEventDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Left;
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the end date. Unlike the begin date, the literal after it has only a
        /// line break and no required asterisk.
        /// </summary>
        private Anthem.Label __BuildControlLblEndEventDate()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEndEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEndEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "End Date";
            return @__ctrl;
        }

        /// <summary>
        /// End date picker, configured like DTPCallDate.
        /// </summary>
        private Privetec.Web.Controls.DatePicker __BuildControlDTPEndEventDate()
        {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPEndEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPEndEventDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Left;
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption placed inline before the evolution check box list in a row spanning both
        /// columns.
        /// </summary>
        private Anthem.Label __BuildControlLblEvolution()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEvolution = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEvolution";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Evolution";
            return @__ctrl;
        }

        /// <summary>
        /// No items are added here, so the list renders empty until other code fills it. Horizontal
        /// direction with Flow layout renders the items inline instead of in a table. Verdana at 10
        /// pixels is set directly because no SkinID is given.
        /// </summary>
        private Anthem.CheckBoxList __BuildControlChkEvolution()
        {
            Anthem.CheckBoxList @__ctrl;
            @__ctrl = new Anthem.CheckBoxList();
            this.ChkEvolution = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkEvolution";
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            return @__ctrl;
        }

        /// <summary>
        /// Gravity flag check box. AutoCallBack makes checking or clearing it start an Anthem
        /// callback, which goes to the inherited ChkFlqgGravite_CheckedChanged. Its 11 pixel bold
        /// text is slightly larger than the 10 pixel lists beside it.
        /// </summary>
        private Anthem.CheckBox __BuildControlChkFlqgGravite()
        {
            Anthem.CheckBox @__ctrl;
            @__ctrl = new Anthem.CheckBox();
            this.ChkFlqgGravite = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkFlqgGravite";
            @__ctrl.Text = "Gravite";
            @__ctrl.Font.Bold = true;
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.CheckedChanged += new System.EventHandler(this.ChkFlqgGravite_CheckedChanged);
            return @__ctrl;
        }

        /// <summary>
        /// Gravity list. It starts disabled, and AutoUpdateAfterCallBack makes server-side changes
        /// during a callback, such as the one ChkFlqgGravite raises, show in the browser. The tree
        /// is built before view state loads, so an Enabled value that base code changed on an
        /// earlier request is restored over this initial false.
        /// </summary>
        private Anthem.CheckBoxList __BuildControlChkGravite()
        {
            Anthem.CheckBoxList @__ctrl;
            @__ctrl = new Anthem.CheckBoxList();
            this.ChkGravite = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ChkGravite";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Enabled = false;
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption placed inline before the RbtEffect radio list in its own full-width row.
        /// </summary>
        private Anthem.Label __BuildControlLblEffectTTT()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblEffectTTT = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEffectTTT";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }

        /// <summary>
        /// Effect radio list. It has AutoCallBack, but no SelectedIndexChanged subscription is made
        /// in this tree. A selection change still starts an Anthem callback, so any reaction must
        /// come from base class page lifecycle code. It uses the same horizontal Flow layout and
        /// Verdana styling as the check box lists.
        /// </summary>
        private Anthem.RadioButtonList __BuildControlRbtEffect()
        {
            Anthem.RadioButtonList @__ctrl;
            @__ctrl = new Anthem.RadioButtonList();
            this.RbtEffect = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "RbtEffect";
            @__ctrl.Font.Names = new string[] {
                    "Verdana"};
            @__ctrl.AutoCallBack = true;
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal;
            @__ctrl.RepeatLayout = System.Web.UI.WebControls.RepeatLayout.Flow;
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the product list, in a row spanning both columns.
        /// </summary>
        private Anthem.Label __BuildControlLblIncrimineProduct()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblIncrimineProduct = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblIncrimineProduct";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "PRODUIT INCRIMINE";
            return @__ctrl;
        }

        /// <summary>
        /// Product list, 300 pixels wide, with no AutoCallBack and no change handler. Its value is
        /// read only when another control or button sends a request. A red required asterisk
        /// follows it in the markup.
        /// </summary>
        private Anthem.DropDownList __BuildControlDrpIncrimineProduct()
        {
            Anthem.DropDownList @__ctrl;
            @__ctrl = new Anthem.DropDownList();
            this.DrpIncrimineProduct = @__ctrl;
            @__ctrl.SkinID = "DrpStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DrpIncrimineProduct";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the product begin date. A red required asterisk and a line break follow
        /// it.
        /// </summary>
        private Anthem.Label __BuildControlLblProductBeginEventDate()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblProductBeginEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductBeginEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date de début :";
            return @__ctrl;
        }

        /// <summary>
        /// Product begin date picker, configured like DTPCallDate.
        /// </summary>
        private Privetec.Web.Controls.DatePicker __BuildControlDTPProductBeginEventDate()
        {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPProductBeginEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPProductBeginEventDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Left;
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the product end date. Like the begin date, it is followed by a red
        /// required asterisk.
        /// </summary>
        private Anthem.Label __BuildControlLblProductEndEventDate()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblProductEndEventDate = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblProductEndEventDate";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "Date de fin :";
            return @__ctrl;
        }

        /// <summary>
        /// Product end date picker, configured like DTPCallDate. In the sheet panel it is the last
        /// control before the markup taken from the string resource.
        /// </summary>
        private Privetec.Web.Controls.DatePicker __BuildControlDTPProductEndEventDate()
        {
            Privetec.Web.Controls.DatePicker @__ctrl;
            @__ctrl = new Privetec.Web.Controls.DatePicker();
            this.DTPProductEndEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "DTPProductEndEventDate";
            @__ctrl.CalendarPosition = Privetec.Web.Controls.DatePicker.CalendarDisplay.Left;
            return @__ctrl;
        }

        /// <summary>
        /// Receives the grid's existing HeaderStyle object instead of creating one, so setting
        /// CssClass here styles the grid's header cells directly. Both space-separated class names
        /// apply.
        /// </summary>
        private void __BuildControl__control2(System.Web.UI.WebControls.TableItemStyle __ctrl)
        {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }

        /// <summary>
        /// Builds the grid's only column, a BoundField that shows the ChoiceValue field of each
        /// bound row. The same name is used as the header text and as the sort expression passed to
        /// GVTreatment_Sorting when the header is clicked. Unlike the control builders, it does not
        /// store the column in a field.
        /// </summary>
        private System.Web.UI.WebControls.BoundField __BuildControl__control4()
        {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ChoiceValue";
            @__ctrl.HeaderText = "ChoiceValue";
            @__ctrl.SortExpression = "ChoiceValue";
            return @__ctrl;
        }

        /// <summary>
        /// Adds the ChoiceValue column to the grid's Columns collection. Because the grid sets
        /// AutoGenerateColumns to false, this one column is the entire column set.
        /// </summary>
        private void __BuildControl__control3(System.Web.UI.WebControls.DataControlFieldCollection __ctrl)
        {
            System.Web.UI.WebControls.BoundField __ctrl1;
            __ctrl1 = this.__BuildControl__control4();
            __ctrl.Add(__ctrl1);
        }

        /// <summary>
        /// Hides the pager through the PagerSettings object passed in, which belongs to the grid.
        /// </summary>
        private void __BuildControl__control5(System.Web.UI.WebControls.PagerSettings __ctrl)
        {
            __ctrl.Visible = false;
        }

        /// <summary>
        /// Treatment grid, 400 pixels wide with sorting enabled. The three helpers run in order on
        /// the grid's own header style, columns and pager settings. RowDataBound fires for each row
        /// during data binding. Sorting fires when a header is clicked. Keep the Sorting
        /// subscription: with no data source control set in this tree, a GridView throws on a sort
        /// request that no handler takes.
        /// </summary>
        private AnthemExtensions.GridView __BuildControlGVTreatment()
        {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVTreatment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVTreatment";
            @__ctrl.AllowSorting = true;
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(400D, System.Web.UI.WebControls.UnitType.Pixel);
            this.__BuildControl__control2(@__ctrl.HeaderStyle);
            this.__BuildControl__control3(@__ctrl.Columns);
            this.__BuildControl__control5(@__ctrl.PagerSettings);
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVTreatment_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVTreatment_Sorting);
            return @__ctrl;
        }

        /// <summary>
        /// Bold caption for the disease list, in a full-width row.
        /// </summary>
        private Anthem.Label __BuildControlLblMaladie()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblMaladie = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblMaladie";
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "MALADIES ASSOCIEES:";
            return @__ctrl;
        }

        /// <summary>
        /// Disease list box, 90 by 300 pixels on top of the LstStandard skin. No items or selection
        /// mode are set here, so both come from the skin, the list's defaults or other code.
        /// </summary>
        private Anthem.ListBox __BuildControlLstMaladie()
        {
            Anthem.ListBox @__ctrl;
            @__ctrl = new Anthem.ListBox();
            this.LstMaladie = @__ctrl;
            @__ctrl.SkinID = "LstStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LstMaladie";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(90D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(300D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Bold doctor caption with no text set here. It is followed immediately by LblDataDoctor,
        /// with no literal between them.
        /// </summary>
        private Anthem.Label __BuildControlLblDoctor()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDoctor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDoctor";
            @__ctrl.Font.Bold = true;
            return @__ctrl;
        }

        /// <summary>
        /// Label next to the doctor caption. AutoUpdateAfterCallBack makes a value assigned during
        /// a callback, such as after a patient change, show without a full postback.
        /// </summary>
        private Anthem.Label __BuildControlLblDataDoctor()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDataDoctor = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataDoctor";
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// Builds the main form panel, which has no SkinID. Its content is a two-column table, 700
        /// by 100 pixels, whose rows are written as literals between the child controls. The rows
        /// hold sheet type, then event and call date, patient and patient info, comment, the event
        /// date range, evolution, gravity, effect, product, the product date range, the treatment
        /// grid, diseases and doctor. Red asterisk spans mark the required fields. As in the menu
        /// bar, elements are opened in one literal and closed in a later one, so fragments must be
        /// edited in pairs.
        /// </summary>
        private Anthem.Panel __BuildControlPnlSheet()
        {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlSheet = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlSheet";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 700px; height: 100px\">\r\n" +
                        "    <tr>\r\n        <td style=\"width: 350px; height: 20px\">\r\n            "));
            Anthem.Label __ctrl0;
            __ctrl0 = this.__BuildControlLblFicheType();
            @__parser.AddParsedSubObject(__ctrl0);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            Anthem.DropDownList __ctrl1;
            __ctrl1 = this.__BuildControlDrpFicheType();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n       </td>\r\n        <td style=\"width: 350px; height: 20px\"" +
                        " align=\"right\">\r\n            \r\n        </td>\r\n    </tr>\r\n    \r\n " +
                        "   <tr>\r\n        <td style=\"width: 350px; height: 20px\">\r\n            "));
            Anthem.Label __ctrl2;
            __ctrl2 = this.__BuildControlLblEvent();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            Anthem.DropDownList __ctrl3;
            __ctrl3 = this.__BuildControlDrpEvent();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span></td>\r\n        <td s" +
                        "tyle=\"width: 350px; height: 20px\">\r\n            "));
            Anthem.Label __ctrl4;
            __ctrl4 = this.__BuildControlLblCallDate();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span><br />\r\n          " +
                        "  "));
            Privetec.Web.Controls.DatePicker __ctrl5;
            __ctrl5 = this.__BuildControlDTPCallDate();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n    </tr>\r\n    <tr>\r\n        <td style=\"width:" +
                        " 350px; height: 20px\">\r\n            "));
            Anthem.Label __ctrl6;
            __ctrl6 = this.__BuildControlLblPatient();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            Anthem.DropDownList __ctrl7;
            __ctrl7 = this.__BuildControlDrpPatient();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span>\r\n         </td>" +
                        "\r\n         <td style=\"width: 350px; height: 20px\" >\r\n             "));
            Anthem.Label __ctrl8;
            __ctrl8 = this.__BuildControlLblPatientInfo();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=\"height: 20px" +
                        "\">\r\n            "));
            Anthem.Label __ctrl9;
            __ctrl9 = this.__BuildControlLblComment();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            Anthem.TextBox __ctrl10;
            __ctrl10 = this.__BuildControlTxtComment();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n        <td  style=\"width: " +
                        "350px;height: 20px\">\r\n            "));
            Anthem.Label __ctrl11;
            __ctrl11 = this.__BuildControlLblBeginEventDate();
            @__parser.AddParsedSubObject(__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <span style=\"font-size: 12pt; color: red\">*</span><br" +
                        " />\r\n            "));
            Privetec.Web.Controls.DatePicker __ctrl12;
            __ctrl12 = this.__BuildControlDTPBeginEventDate();
            @__parser.AddParsedSubObject(__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n           </td>\r\n        <td  style=\"width: 350px;height: 20p" +
                        "x\">\r\n            "));
            Anthem.Label __ctrl13;
            __ctrl13 = this.__BuildControlLblEndEventDate();
            @__parser.AddParsedSubObject(__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <br />\r\n            "));
            Privetec.Web.Controls.DatePicker __ctrl14;
            __ctrl14 = this.__BuildControlDTPEndEventDate();
            @__parser.AddParsedSubObject(__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n           </td>\r\n    </tr>\r\n    <tr>\r\n        <td colspa" +
                        "n=\"2\" style=\"width: 700px;height: 20px\">\r\n            "));
            Anthem.Label __ctrl15;
            __ctrl15 = this.__BuildControlLblEvolution();
            @__parser.AddParsedSubObject(__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.CheckBoxList __ctrl16;
            __ctrl16 = this.__BuildControlChkEvolution();
            @__parser.AddParsedSubObject(__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=\"width: 7" +
                        "00px;height: 20px\">\r\n            "));
            Anthem.CheckBox __ctrl17;
            __ctrl17 = this.__BuildControlChkFlqgGravite();
            @__parser.AddParsedSubObject(__ctrl17);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.CheckBoxList __ctrl18;
            __ctrl18 = this.__BuildControlChkGravite();
            @__parser.AddParsedSubObject(__ctrl18);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    \r\n    \r\n     <tr>\r\n        <td colspan=" +
                        "\"2\" style=\"width: 700px;height: 40px\">\r\n            "));
            Anthem.Label __ctrl19;
            __ctrl19 = this.__BuildControlLblEffectTTT();
            @__parser.AddParsedSubObject(__ctrl19);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.RadioButtonList __ctrl20;
            __ctrl20 = this.__BuildControlRbtEffect();
            @__parser.AddParsedSubObject(__ctrl20);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    \r\n    \r\n    \r\n    <tr>\r\n        <td colspan" +
                        "=\"2\" style=\"height: 20px\">\r\n            "));
            Anthem.Label __ctrl21;
            __ctrl21 = this.__BuildControlLblIncrimineProduct();
            @__parser.AddParsedSubObject(__ctrl21);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            Anthem.DropDownList __ctrl22;
            __ctrl22 = this.__BuildControlDrpIncrimineProduct();
            @__parser.AddParsedSubObject(__ctrl22);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<span style=\"font-size: 12pt; color: red\">*</span></td>\r\n    </tr>\r\n" +
                        "    <tr>\r\n        <td  style=\"width: 350px;height: 20px\">\r\n            "));
            Anthem.Label __ctrl23;
            __ctrl23 = this.__BuildControlLblProductBeginEventDate();
            @__parser.AddParsedSubObject(__ctrl23);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            <span style=\"font-size: 12pt; color: red\">*</span><br" +
                        " />\r\n            "));
            Privetec.Web.Controls.DatePicker __ctrl24;
            __ctrl24 = this.__BuildControlDTPProductBeginEventDate();
            @__parser.AddParsedSubObject(__ctrl24);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            \r\n           </td>\r\n        <td  style=\"width: 350px;he" +
                        "ight: 20px\">\r\n            "));
            Anthem.Label __ctrl25;
            __ctrl25 = this.__BuildControlLblProductEndEventDate();
            @__parser.AddParsedSubObject(__ctrl25);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n             <span style=\"font-size: 12pt; color: red\">*</span><br" +
                        " />\r\n            "));
            Privetec.Web.Controls.DatePicker __ctrl26;
            __ctrl26 = this.__BuildControlDTPProductEndEventDate();
            @__parser.AddParsedSubObject(__ctrl26);
            // Instead of an inline literal, this piece of markup is taken from the string resource
            // that the constructor loads, using an offset and a length into it. That only works
            // because FrameworkInitialize sets the resource pointer before the tree is built. The
            // literal after the grid closes a div that no inline literal opens, so edits around
            // here must stay consistent with the resource text.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(336, 331, true));
            AnthemExtensions.GridView __ctrl27;
            __ctrl27 = this.__BuildControlGVTreatment();
            // The treatment grid is added between the resource-based markup and the closing
            // literal, so it renders inside the container that this markup opens.
            @__parser.AddParsedSubObject(__ctrl27);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </div>\r\n        </td>\r\n    </tr>\r\n    <tr>\r\n   " +
                        "     <td colspan=\"2\" style=\"height: 20px\">\r\n            "));
            Anthem.Label __ctrl28;
            __ctrl28 = this.__BuildControlLblMaladie();
            // The disease caption and list box share one full-width cell, separated by a line
            // break literal.
            @__parser.AddParsedSubObject(__ctrl28);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n            "));
            Anthem.ListBox __ctrl29;
            __ctrl29 = this.__BuildControlLstMaladie();
            @__parser.AddParsedSubObject(__ctrl29);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n    <tr>\r\n        <td colspan=\"2\" style=\"height: " +
                        "20px\">\r\n            "));
            Anthem.Label __ctrl30;
            __ctrl30 = this.__BuildControlLblDoctor();
            @__parser.AddParsedSubObject(__ctrl30);
            Anthem.Label __ctrl31;
            __ctrl31 = this.__BuildControlLblDataDoctor();
            @__parser.AddParsedSubObject(__ctrl31);
            // Closes the last row and the sheet table that the panel's first literal opened.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("</td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Detail message label with red Verdana text at 11 pixels, 600 pixels wide. It has no
        /// SkinID, so these values sit on top of any default skin. Visible is set to true
        /// explicitly, so it shows unless other code hides it.
        /// </summary>
        private Anthem.Label __BuildControlLblDetail()
        {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Font.Names = new string[] {
                    "verdana"};
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(11D, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.ForeColor = System.Drawing.Color.Red;
            @__ctrl.Visible = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(600D, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// Detail panel, 700 pixels wide with automatic scroll bars, so content wider or taller
        /// than the panel scrolls inside it. It holds only LblDetail, preceded by a whitespace
        /// literal.
        /// </summary>
        private Anthem.Panel __BuildControlPnlDetail()
        {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.SkinID = "PnlDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(700D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        "));
            Anthem.Label __ctrl0;
            __ctrl0 = this.__BuildControlLblDetail();
            @__parser.AddParsedSubObject(__ctrl0);
            return @__ctrl;
        }

        /// <summary>
        /// Assembles the control itself from three panels in render order: menu bar, form sheet,
        /// then detail panel, with newline literals between them. Each panel builder fills its own
        /// subtree before the panel is added here, and every inherited field is assigned by the
        /// time this method returns.
        /// </summary>
        private void __BuildControlTree(modules_projects_controls_eventsheetmanagement_ascx __ctrl)
        {
            Anthem.Panel PanelEditMenu;
            PanelEditMenu = this.__BuildControlPanelEditMenu();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            @__parser.AddParsedSubObject(PanelEditMenu);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel PnlSheet;
            PnlSheet = this.__BuildControlPnlSheet();
            @__parser.AddParsedSubObject(PnlSheet);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            Anthem.Panel PnlDetail;
            PnlDetail = this.__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(PnlDetail);
        }

        /// <summary>
        /// The base initialization runs first. The string resource pointer is then set, at offset
        /// zero, before the tree is built, because CreateResourceBasedLiteralControl in the sheet
        /// panel reads from that resource. If the two calls were swapped, building that literal
        /// would find no resource.
        /// </summary>
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(__stringResource, 0);
            this.__BuildControlTree(this);
        }

        /// <summary>
        /// Static flag shared by all instances of this control type. It records whether
        /// __stringResource has been loaded, so only the first construction in the application
        /// reads it.
        /// </summary>
        private static bool __initialized;

        /// <summary>
        /// Static holder for the string resource read by the first instance. Later instances and
        /// their FrameworkInitialize calls reuse the same object.
        /// </summary>
        private static object __stringResource;

        /// <summary>
        /// Sets the control's virtual path and, on the first construction only, loads the string
        /// resource into the static field. This constructor runs before FrameworkInitialize, which
        /// needs that resource.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCode()]
        public modules_projects_controls_eventsheetmanagement_ascx()
        {
            // AppRelativeVirtualPath gives the framework this control's own location, which is
            // used when resolving relative and app-relative URLs for its content.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/EventSheetManagement.ascx";
            if ((global::ASP.modules_projects_controls_eventsheetmanagement_ascx.__initialized == false))
            {
                // ReadStringResource loads the resource tied to this type. After this,
                // __initialized is true, so every later instance skips the load and uses the
                // stored object.
                global::ASP.modules_projects_controls_eventsheetmanagement_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_eventsheetmanagement_ascx.__initialized = true;
            }
        }
    }
}
