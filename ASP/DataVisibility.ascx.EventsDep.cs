/*
 * Builds part of the control tree for a data-visibility user control: two hidden scrolling panels
 * that each hold a filter row and a grid, a hidden panel holding one label, and the first controls
 * of a second filter row. Each builder creates one control and stores it in its class field. It
 * then applies the page's stylesheet skin and sets the ID, size and event wiring. Container
 * builders call their child builders in order and put literal HTML between them, so the order of
 * the calls fixes the rendered markup. The seven event filter buttons share the handler
 * ImgBtnEventFilter1_Click, and both PriseEnCharge buttons share ImgBtnPriseEnChargeFilter1_Click.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;
using System.Data.SqlClient;

namespace ASP
{
    using System.Drawing;
    using System.Web;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.Shared;
    using System.Data.OleDb;
    using System.Data.SqlClient;
    
    
    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility {
        /// <summary>
        /// Builds PnlVisibilityFollowUps, a 974x161 panel that starts hidden. Its content is a
        /// scrolling div holding, in this order, the panel from __BuildControlPnllFilterFollowUp
        /// and the grid from __BuildControlGVFollows. The panel renders nothing, children included,
        /// until code elsewhere sets Visible to true.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlVisibilityFollowUps() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            // The field is assigned as soon as the control exists, so the handlers that use
            // PnlVisibilityFollowUps reach the same instance that this method adds to the tree.
            this.PnlVisibilityFollowUps = @__ctrl;
            // ApplyStyleSheetSkin copies the page's stylesheet-theme values onto the control.
            // Because it runs before the explicit settings below, the ID, visibility and size set
            // here override any values from the skin.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlVisibilityFollowUps";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(161, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The div has the same 974x161 size as the panel and uses overflow auto, so a wider or
            // taller filter row and grid scroll inside the panel rather than stretching it. On
            // every scroll it calls the script function setScrollPos6.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div6\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: non" +
                    "e; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-S" +
                    "TYLE: none\"  onscroll=\"setScrollPos6();\">\r\n"));
            Anthem.Panel @__ctrl1;
            // The filter panel is added before the grid so that the filter row renders above the
            // grid columns inside the scrolling div.
            @__ctrl1 = this.__BuildControlPnllFilterFollowUp();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    \r\n"));
            AnthemExtensions.GridView @__ctrl2;
            @__ctrl2 = this.__BuildControlGVFollows();
            @__parser.AddParsedSubObject(@__ctrl2);
            // This literal closes the div opened two literals earlier. The opening and closing
            // tags are separate sub-objects, so removing or reordering one of these calls leaves
            // the div unbalanced around the grid.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Date filter box for the events grid. Its 100 px width fills the first filter cell, and
        /// with the 20 px button cell after it that gives 120 px, the width of the Date column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterEventDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            // Code elsewhere reads the typed filter text through this field; the grid does not
            // apply it by itself.
            this.TxtEventFilterEventDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterEventDate";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button next to the date filter. Like the other six event filter buttons, it is wired to
        /// ImgBtnEventFilter1_Click, so a click on any of them runs the same handler. That handler
        /// can tell the buttons apart only through its sender argument.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter0() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter0 = @__ctrl;
            // SkinID is set before ApplyStyleSheetSkin so that the named skin ImgBtnFilter is the
            // one applied. If the two lines were swapped, the default skin would be used and the
            // named one ignored.
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter0";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Event label filter box. At 480 px it fills its 480 px cell, and with the 20 px button
        /// cell that matches the 500 px Event column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterEventLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtEventFilterEventLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterEventLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(480, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button next to the event label filter. It is wired to the same shared handler as the
        /// date button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the calling name column. The 130 px box plus the 20 px button cell equals
        /// the 150 px width of the Calling column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterCallingActorLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtEventFilterCallingActorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterCallingActorLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the calling name filter, wired to the shared event filter handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the concerning name column. It is 130 px wide, which with its 20 px
        /// button cell lines up with the 150 px Concerning column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterConcerningActorLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtEventFilterConcerningActorLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterConcerningActorLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the concerning name filter, wired to the same shared handler as the other
        /// event filter buttons.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the category column. 130 px plus the 20 px button cell gives the 150 px
        /// Category column width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterCategoryLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtEventFilterCategoryLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterCategoryLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the category filter, also wired to ImgBtnEventFilter1_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter4";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the event mode column. 80 px plus the 20 px button cell equals the 100 px
        /// EMode column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterEventModeLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtEventFilterEventModeLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterEventModeLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the event mode filter, wired to the shared event filter handler.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter5";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Filter box for the comment column. 330 px plus the 20 px button cell equals the 350 px
        /// Comment column, the last column of the grid.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtEventFilterComment() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtEventFilterComment = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtEventFilterComment";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(330, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the comment filter. It is the seventh and last button wired to
        /// ImgBtnEventFilter1_Click.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnEventFilter6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnEventFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnEventFilter6";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnEventFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the events filter row: a white, 20 px high panel with the CSS classes
        /// ms-formlabel and FixedFilter. Inside it is a one-row table in which each filter box cell
        /// is followed by a 20 px centred button cell. The panel is set to 1100 px, while the table
        /// inside declares 1520 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnllFilterEvents() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnllFilterEvents = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllFilterEvents";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1100, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Opens the table and the first cell, which is 100 px wide and has colspan 2. The cell
            // widths, 100, 480, 130, 130, 130, 80 and 330, each plus a 20 px button cell, add up
            // to 1520, the same width as the GVEvents grid. That keeps each filter under its
            // column.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px" +
                    ";width:1520px\">\r\n        <tr>\r\n        <td colspan=\"2\" style=\"width: 100px; " +
                    "height: 20px\">        \r\n            "));
            AnthemExtensions.FilterTextBox @__ctrl1;
            // The builders are called in the same left-to-right order as the grid columns: date,
            // label, calling, concerning, category, mode, comment. Reordering these calls would
            // put filters under the wrong headers.
            @__ctrl1 = this.__BuildControlTxtEventFilterEventDate();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Each literal closes the previous cell and opens the next one, so every control lands
            // in its own cell. The literals depend on one another and cannot be removed one at a
            // time.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=" +
                    "\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl2;
            @__ctrl2 = this.__BuildControlImgBtnEventFilter0();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 480px; height: 20px\">\r\n   " +
                    "         "));
            AnthemExtensions.FilterTextBox @__ctrl3;
            @__ctrl3 = this.__BuildControlTxtEventFilterEventLabel();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=" +
                    "\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl4;
            @__ctrl4 = this.__BuildControlImgBtnEventFilter1();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n    " +
                    "        "));
            AnthemExtensions.FilterTextBox @__ctrl5;
            @__ctrl5 = this.__BuildControlTxtEventFilterCallingActorLabel();
            @__parser.AddParsedSubObject(@__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\" styl" +
                    "e=\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl6;
            @__ctrl6 = this.__BuildControlImgBtnEventFilter2();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n    " +
                    "        "));
            AnthemExtensions.FilterTextBox @__ctrl7;
            @__ctrl7 = this.__BuildControlTxtEventFilterConcerningActorLabel();
            @__parser.AddParsedSubObject(@__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td  valign=\"middle\" align=\"center\" styl" +
                    "e=\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl8;
            @__ctrl8 = this.__BuildControlImgBtnEventFilter3();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td style=\"width: 130px; height: 20px\">\r\n    " +
                    "        "));
            AnthemExtensions.FilterTextBox @__ctrl9;
            @__ctrl9 = this.__BuildControlTxtEventFilterCategoryLabel();
            @__parser.AddParsedSubObject(@__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td>\r\n         <td  valign=\"middle\" align=\"center\" styl" +
                    "e=\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl10;
            @__ctrl10 = this.__BuildControlImgBtnEventFilter4();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n        <td style=\"width: 80px; height: 20px\">\r\n   " +
                    "         "));
            AnthemExtensions.FilterTextBox @__ctrl11;
            @__ctrl11 = this.__BuildControlTxtEventFilterEventModeLabel();
            @__parser.AddParsedSubObject(@__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>\r\n         <td valign=\"middle\" align=\"center\" style=" +
                    "\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl12;
            @__ctrl12 = this.__BuildControlImgBtnEventFilter5();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td> \r\n        <td style=\"width: 330px; height: 20px\">\r\n     " +
                    "       "));
            AnthemExtensions.FilterTextBox @__ctrl13;
            @__ctrl13 = this.__BuildControlTxtEventFilterComment();
            @__parser.AddParsedSubObject(@__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         </td> \r\n         <td valign=\"middle\" align=\"center\" style=" +
                    "\"width: 20px; height: 20px\">\r\n            "));
            Anthem.ImageButton @__ctrl14;
            @__ctrl14 = this.__BuildControlImgBtnEventFilter6();
            @__parser.AddParsedSubObject(@__ctrl14);
            // Closes the last button cell, the row and the table opened in the first literal of
            // this method.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        </td>  \r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the Date column. The 120 px width equals the 100 px date filter cell plus
        /// its 20 px button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control145(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Date column. It displays EventDateLabel but sorts on EventDate, the only column whose
        /// sort expression differs from its data field. Clicking its header therefore passes
        /// "EventDate" to GVEvents_Sorting, and the data source must contain an EventDate column
        /// for that sort to apply.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control144() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventDateLabel";
            @__ctrl.SortExpression = "EventDate";
            @__ctrl.HeaderText = "Date";
            this.__BuildControl__control145(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the Event column, 500 px, matching the 480 px filter cell plus its 20 px
        /// button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control147(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(500, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Event column. It displays and sorts on EventLabel, so the field name doubles as the sort
        /// expression.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control146() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventLabel";
            @__ctrl.HeaderText = "Event";
            @__ctrl.SortExpression = "EventLabel";
            this.__BuildControl__control147(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the Calling column, 150 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control149(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Calling column, bound to and sorted by CallingName.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control148() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "CallingName";
            @__ctrl.HeaderText = "Calling";
            @__ctrl.SortExpression = "CallingName";
            this.__BuildControl__control149(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the Concerning column, 150 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control151(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Concerning column, bound to and sorted by ConcerningName.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control150() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConcerningName";
            @__ctrl.HeaderText = "Concerning";
            @__ctrl.SortExpression = "ConcerningName";
            this.__BuildControl__control151(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the Category column, 150 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control153(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Category column, bound to and sorted by CategoryLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control152() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "CategoryLabel";
            @__ctrl.SortExpression = "CategoryLabel";
            @__ctrl.HeaderText = "Category";
            this.__BuildControl__control153(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the EMode column, 100 px, matching the 80 px mode filter cell plus its 20
        /// px button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control155(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// EMode column, which shows EventModeLabel under the short header EMode and sorts on the
        /// same field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control154() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EventModeLabel";
            @__ctrl.HeaderText = "EMode";
            @__ctrl.SortExpression = "EventModeLabel";
            this.__BuildControl__control155(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Item style for the Comment column, 350 px. The seven widths 120+500+150+150+150+100+350
        /// total 1520, the grid width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control157(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(350, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Comment column, bound to and sorted by Comment.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control156() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Comment";
            @__ctrl.HeaderText = "Comment";
            @__ctrl.SortExpression = "Comment";
            this.__BuildControl__control157(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the GVEvents column collection. The Add order fixes column indexes 0 to 6 (Date,
        /// Event, Calling, Concerning, Category, EMode, Comment), which is also the order of the
        /// filter cells above the grid. Any handler that reads cells by index depends on this
        /// order.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control143(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.BoundField @__ctrl1;
            @__ctrl1 = this.__BuildControl__control144();
            __ctrl.Add(@__ctrl1);
            System.Web.UI.WebControls.BoundField @__ctrl2;
            @__ctrl2 = this.__BuildControl__control146();
            __ctrl.Add(@__ctrl2);
            System.Web.UI.WebControls.BoundField @__ctrl3;
            @__ctrl3 = this.__BuildControl__control148();
            __ctrl.Add(@__ctrl3);
            System.Web.UI.WebControls.BoundField @__ctrl4;
            @__ctrl4 = this.__BuildControl__control150();
            __ctrl.Add(@__ctrl4);
            System.Web.UI.WebControls.BoundField @__ctrl5;
            @__ctrl5 = this.__BuildControl__control152();
            __ctrl.Add(@__ctrl5);
            System.Web.UI.WebControls.BoundField @__ctrl6;
            @__ctrl6 = this.__BuildControl__control154();
            __ctrl.Add(@__ctrl6);
            System.Web.UI.WebControls.BoundField @__ctrl7;
            @__ctrl7 = this.__BuildControl__control156();
            __ctrl.Add(@__ctrl7);
        }
        
        /// <summary>
        /// Header style for GVEvents: left-aligned text with the CSS classes ms-formlabel and
        /// FixedHeader.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControl__control158(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            __ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        /// <summary>
        /// Builds the GVEvents grid. Paging is enabled but the pager is hidden, so only the current
        /// page of rows is shown and moving to another page needs code that sets PageIndex. Sorting
        /// is enabled, and the headers raise GVEvents_Sorting with each column's sort expression.
        /// AutoGenerateColumns is false, so only the seven bound fields appear, whatever other
        /// columns the data source has.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.GridView __BuildControlGVEvents() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVEvents = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVEvents";
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(1520, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoGenerateColumns = false;
            // RowClickEvent is set to the AnthemExtensions value OnRowMouseOver.
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.OnRowMouseOver;
            // The columns are added before the row events are wired. Both steps run while the
            // control is built, before any data binding raises RowDataBound.
            this.__BuildControl__control143(@__ctrl.Columns);
            this.__BuildControl__control158(@__ctrl.HeaderStyle);
            // GVEvents_RowDataBound runs for each row as it is bound,
            // GVEvents_SelectedIndexChanging runs before the selected row changes, and
            // GVEvents_Sorting runs when a header is clicked.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVEvents_RowDataBound);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVEvents_SelectedIndexChanging);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVEvents_Sorting);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds PnlVisibilityEvents, a 974x161 panel that starts hidden. It wraps the events
        /// filter row and the GVEvents grid in a scrolling div whose onscroll calls setScrollPos7.
        /// It has the same structure as the follow-ups panel, but with its own div id and script
        /// function.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlVisibilityEvents() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlVisibilityEvents = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlVisibilityEvents";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(161, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The div id div7 and the function setScrollPos7 are different from the follow-ups
            // panel's div6 and setScrollPos6, so scrolling in one panel does not call the other
            // panel's script function.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div7\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: non" +
                    "e; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-S" +
                    "TYLE: none\"  onscroll=\"setScrollPos7();\">\r\n "));
            Anthem.Panel @__ctrl1;
            // The filter row is added before the grid, so the filters sit above the columns they
            // match.
            @__ctrl1 = this.__BuildControlPnllFilterEvents();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            AnthemExtensions.GridView @__ctrl2;
            @__ctrl2 = this.__BuildControlGVEvents();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes the div opened at the start of this panel's content; it must stay after the
            // grid for the grid to scroll inside the div.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds LblDep, an Anthem label that starts with empty text. AutoUpdateAfterCallBack is
        /// true, so after an Anthem callback the label is re-rendered in the browser and text set
        /// on the server during the callback shows without a full postback.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Label __BuildControlLblDep() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDep";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds PnlDep, a 974x161 panel that starts hidden and holds only LblDep. The label sits
        /// in a single 974x157 table cell with bottom vertical alignment and Verdana 9px text, so
        /// its text appears at the bottom of the panel area.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.Panel __BuildControlPnlDep() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDep";
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(161, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The cell is 157 px high inside the 161 px panel. Its bottom alignment pushes the
            // label's text to the lower edge of that cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n         " +
                    "   <td style=\"width: 974px; height:157px;font-family:Verdana;font-size:9px\"  vali" +
                    "gn=\"bottom\">\r\n                    "));
            Anthem.Label @__ctrl1;
            @__ctrl1 = this.__BuildControlLblDep();
            @__parser.AddParsedSubObject(@__ctrl1);
            // Closes the cell, row and table opened before the label; this literal must stay after
            // the label so the label renders inside the cell.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n         " +
                    "   </td>\r\n        </tr>\r\n     </table>\r\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Doctor-name filter box for the PriseEnCharge filter row, 180 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPriseEnChargeDoctorName() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterPriseEnChargeDoctorName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPriseEnChargeDoctorName";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(180, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the doctor-name filter. It shares ImgBtnPriseEnChargeFilter1_Click with the
        /// structure-name button, and that handler can tell the two apart only through its sender
        /// argument.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPriseEnChargeFilter1 = @__ctrl;
            // As with the event filter buttons, SkinID must be set before ApplyStyleSheetSkin for
            // the ImgBtnFilter skin to be applied.
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPriseEnChargeFilter1";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Structure-name filter box for the PriseEnCharge filter row, 304 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPriseEnChargeStructName() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFilterPriseEnChargeStructName = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFilterPriseEnChargeStructName";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(304, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Button for the structure-name filter. Despite its own ID, ImgBtnPriseEnChargeFilter2, it
        /// is wired to ImgBtnPriseEnChargeFilter1_Click, the same handler as the doctor-name
        /// button.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnPriseEnChargeFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnPriseEnChargeFilter2";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return @__ctrl;
        }
    }
}
