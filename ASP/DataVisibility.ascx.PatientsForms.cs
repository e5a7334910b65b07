/*
 * Builds the controls for the patients, forms and follow-up parts of a data-visibility user
 * control. Each builder method creates one control and stores it in its field. It then applies the
 * page's style-sheet skin, sets fixed properties, wires event handlers and returns the control to
 * a parent builder. The parent appends its children, in render order, between literal HTML
 * fragments. The patient and form panels start hidden, and each wraps a filter row and a sortable,
 * pageless grid in a fixed-size scrolling div; the follow-up builders produce filter text boxes
 * and image buttons that share one click handler.
 */
namespace ASP {
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Xml.XPath;
    using Anthem;


    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility {
        
        /// <summary>
        /// Every builder here follows one sequence. It creates the control, stores it in its field
        /// so that handlers and other code reach this same instance, calls ApplyStyleSheetSkin, and
        /// then sets explicit properties, which override any value the skin set because they are
        /// applied after it. The attribute lets the debugger step over the method when only user
        /// code is debugged.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVPatient() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVPatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "GVPatient";
            // Paging is on, but the next line hides the pager row. The grid therefore renders only
            // the rows of its current PageIndex and shows no built-in page links, so any page
            // change has to be made by code setting PageIndex.
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            @__ctrl.AutoGenerateColumns = false;
            // With two key names, each row's DataKey carries both PatientCode and BreakFlagCode.
            // Handlers can then read both values for a row without looking in its cells. Both
            // names must be fields of the bound data, or binding fails when the keys are
            // extracted.
            @__ctrl.DataKeyNames = new string[2]{"PatientCode", "BreakFlagCode"};
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.Standard;
            // At 2820 pixels the grid is far wider than the 974-pixel div that holds it. That div
            // has overflow auto, so it shows a horizontal scroll bar instead of squeezing the
            // columns.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(2820, System.Web.UI.WebControls.UnitType.Pixel);
            this.__BuildControl__control65(@__ctrl.Columns);
            this.__BuildControl__control104(@__ctrl.HeaderStyle);
            // RowDataBound fires once for each row as it is bound, SelectedIndexChanging fires
            // before a row becomes selected, and Sorting fires when a sortable header is clicked.
            // The three GVPatient_ handlers must exist with these delegate signatures.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVPatient_RowDataBound);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVPatient_SelectedIndexChanging);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVPatient_Sorting);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlVisibilityPatients() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlVisibilityPatients = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "PnlVisibilityPatients";
            // The panel starts hidden, and a hidden server control renders no HTML at all, so
            // neither the filter row nor the patient grid reaches the browser until code sets
            // Visible to true.
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(161, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are appended through IParserAccessor in the order they render. The literal
            // strings open and close the scrolling div around the filter panel and the grid, so
            // reordering these calls changes the HTML nesting.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The div's 974 by 161 size matches the panel's Width and Height set above. Its
            // onscroll attribute calls the page script function setScrollPos4 on every scroll, so
            // that function must be defined in the page or each scroll raises a script error.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div4\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDE" +
                        "R-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE" +
                        ": none\"  onscroll=\"setScrollPos4();\">\r\n "));
            // The filter panel is added before the grid, so it renders above the grid inside the
            // same scrolling div and scrolls with it.
            Anthem.Panel __ctrl1 = this.__BuildControlPnlFilterPatient();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            AnthemExtensions.GridView __ctrl2 = this.__BuildControlGVPatient();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail1() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail1 = @__ctrl;
            // SkinID is set before ApplyStyleSheetSkin because that call looks up the skin by the
            // current SkinID. Builders that set no SkinID get the default skin for their control
            // type.
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "LblDetail1";
            // Detail labels one to four are given an explicit 10-pixel font, which overrides any
            // size from the skin. Their text starts empty.
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail2() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail2 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "LblDetail2";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail3() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail3 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "LblDetail3";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail4() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail4 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "LblDetail4";
            @__ctrl.Font.Size = new System.Web.UI.WebControls.FontUnit(new System.Web.UI.WebControls.Unit(10, System.Web.UI.WebControls.UnitType.Pixel));
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControlLblDetail5() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail5 = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(Page);
            // Unlike the first four detail labels, this one sets no font size, so its size comes
            // only from the LblStandard skin or inherited styles.
            @__ctrl.ID = "LblDetail5";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlDetailPatient() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDetailPatient = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "PnlDetailPatient";
            // With AutoUpdateAfterCallBack, Anthem re-renders this panel in the response to each
            // callback. Label text set during a callback therefore reaches the browser without a
            // full page postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            // Like the visibility panels, the detail panel starts hidden and renders nothing until
            // Visible is set to true.
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(161, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            // ScrollBars.Auto lets the 974 by 161 panel scroll its own content. The table inside
            // is 157 pixels high, just under the panel height, so a scroll bar appears only when
            // label text makes the rows grow.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The first table row has four top-aligned cells of 200, 230, 270 and 274 pixels.
            // These add up to 974 and so fill the panel width, and each cell holds one of the
            // first four detail labels.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"2\" cellspacing=\"2\" style=\"width: 974px;" +
                        " height: 157px\">\r\n            <tr>\r\n                <td style=\"width: 200px" +
                        "\"  valign=\"top\">\r\n                    "));
            Anthem.Label __ctrl1 = this.__BuildControlLblDetail1();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 230px\"  valign=\"top\">" +
                        "\r\n                    "));
            Anthem.Label __ctrl2 = this.__BuildControlLblDetail2();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 270px\"  valign=\"top\">" +
                        "\r\n                    "));
            Anthem.Label __ctrl3 = this.__BuildControlLblDetail3();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 274px\"  valign=\"top\">" +
                        "\r\n                    "));
            Anthem.Label __ctrl4 = this.__BuildControlLblDetail4();
            @__parser.AddParsedSubObject(__ctrl4);
            // The second row has one cell that spans all four columns, so the fifth label sits
            // under the other four at full width.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n            <tr>\r\n                <" +
                        "td colspan=\"4\" height=\"20px\" valign=\"top\">\r\n                "));
            Anthem.Label __ctrl5 = this.__BuildControlLblDetail5();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFormFilterFormCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFormFilterFormCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFormFilterFormCode";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(104, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFormFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFormFilter1 = @__ctrl;
            // All three buttons in the forms filter row use the ImgBtnFilter skin, so they share
            // one look and change together when that skin changes.
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFormFilter1";
            // The first forms filter button is wired to ImgBtnFormFilter1_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFormFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFormFilterFormLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFormFilterFormLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFormFilterFormLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(430, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFormFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFormFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFormFilter2";
            // This button is wired to the same handler as the first filter button, as is the
            // third, so ImgBtnFormFilter1_Click runs for all three buttons in this row. Only the
            // sender argument tells the handler which button was clicked.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFormFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFormFilterReducedLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFormFilterReducedLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFormFilterReducedLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(380, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFormFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFormFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFormFilter3";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFormFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilterForms() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlFilterForms = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "PnlFilterForms";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            // The panel is 20 pixels high, the same as the height of the single-row table it
            // contains.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Each text box sits in a cell that is followed by a 20-pixel cell holding its filter
            // button. For example, 104 + 20 = 124 pixels matches the FormCode column's item width,
            // and 430 + 20 = 450 pixels matches the FormLabel column. The last text cell sets no
            // width, and neither does the ReducedLabel column.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n  " +
                        "      <tr>\r\n            \r\n            <td style=\"width: 104px; height: 20" +
                        "px\">\r\n                "));
            AnthemExtensions.FilterTextBox __ctrl1 = this.__BuildControlTxtFormFilterFormCode();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" val" +
                        "ign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnFormFilter1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>  \r\n            <td style=\"width: 430px; height: 20p" +
                        "x\">\r\n                "));
            AnthemExtensions.FilterTextBox __ctrl3 = this.__BuildControlTxtFormFilterFormLabel();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" val" +
                        "ign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnFormFilter2();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td> \r\n             <td style=\"height: 20px\">\r\n  " +
                        "              "));
            // The reduced-label text box is 380 pixels wide, but its cell has only a height, so
            // the cell grows to fit the box.
            AnthemExtensions.FilterTextBox __ctrl5 = this.__BuildControlTxtFormFilterReducedLabel();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" val" +
                        "ign=\"middle\" align=\"center\">\r\n            "));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnFormFilter3();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control105(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            // Header cells get the classes ms-formlabel and FixedHeader. The filter panel also
            // carries ms-formlabel, so the header row and the filter row share that class.
            @__ctrl.CssClass = "ms-formlabel FixedHeader";
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control108(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            // 124 pixels equals the 104-pixel code filter cell plus its 20-pixel button cell in
            // the filter row.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(124, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control107() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            // DataField picks the value shown in each cell, and SortExpression is the string the
            // Sorting event receives when this header is clicked.
            @__ctrl.DataField = "FormCode";
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.HeaderText = "FormCode";
            this.__BuildControl__control108(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control110(System.Web.UI.WebControls.TableItemStyle @__ctrl) {
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(450, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control109() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FormLabel";
            // This column's SortExpression is FormCode, not its own field. Clicking the FormLabel
            // header therefore raises Sorting with the same expression as clicking the FormCode
            // header.
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.HeaderText = "FormLabel";
            this.__BuildControl__control110(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control111() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ReducedLabel";
            // ReducedLabel also sorts by FormCode. It sets no item width, so it takes what is left
            // of the 974-pixel grid: 974 − 124 − 450 = 400 pixels, before cell padding and
            // borders.
            @__ctrl.SortExpression = "FormCode";
            @__ctrl.HeaderText = "ReducedLabel";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control106(System.Web.UI.WebControls.DataControlFieldCollection @__ctrl) {
            // Columns are added in display order: code, label, then reduced label. This order also
            // fixes each column's cell index within a row (0, 1 and 2).
            System.Web.UI.WebControls.BoundField __ctrl1 = this.__BuildControl__control107();
            @__ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.BoundField __ctrl2 = this.__BuildControl__control109();
            @__ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.BoundField __ctrl3 = this.__BuildControl__control111();
            @__ctrl.Add(__ctrl3);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control112(System.Web.UI.WebControls.PagerSettings @__ctrl) {
            // Hides the pager row, so no page links render even though the forms grid has paging
            // turned on.
            @__ctrl.Visible = false;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVForms() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVForms = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "GVForms";
            @__ctrl.AllowPaging = true;
            @__ctrl.AllowSorting = true;
            // At 974 pixels this grid matches its scrolling div's width, unlike the 2820-pixel
            // patient grid, so it should not need to scroll sideways.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.Standard;
            // With a PageSize of 100 and the pager hidden, the grid shows at most 100 forms, taken
            // from the current PageIndex. Rows beyond that are reachable only if code changes
            // PageIndex.
            @__ctrl.PageSize = 100;
            // The header style, columns and pager settings are filled in on the grid's own
            // HeaderStyle, Columns and PagerSettings objects before the handlers are attached.
            this.__BuildControl__control105(@__ctrl.HeaderStyle);
            this.__BuildControl__control106(@__ctrl.Columns);
            this.__BuildControl__control112(@__ctrl.PagerSettings);
            // As with the patient grid, RowDataBound runs for each bound row, Sorting runs on a
            // header click, and SelectedIndexChanging runs before a row is selected. The GVForms_
            // handlers must match these delegate types.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVForms_RowDataBound);
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVForms_Sorting);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVForms_SelectedIndexChanging);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlVisibilityForms() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlVisibilityForms = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "PnlVisibilityForms";
            // The forms panel starts hidden, like the patient panel, and renders nothing until
            // code sets Visible to true.
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(161, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(974, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The div layout is the same as the patient panel's, but with id div5 and an onscroll
            // that calls setScrollPos5. Each visibility panel calls its own script function, and
            // the div ids must stay distinct within the page.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div5\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDE" +
                        "R-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE" +
                        ": none\"  onscroll=\"setScrollPos5();\">\r\n "));
            // As in the patient panel, the filter row is added before the grid so that it renders
            // above it within the scrolling div.
            Anthem.Panel __ctrl1 = this.__BuildControlPnlFilterForms();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n "));
            AnthemExtensions.GridView __ctrl2 = this.__BuildControlGVForms();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterDate = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFollowUpFilterDate";
            // The follow-up filter text boxes are 130, 280, 280, 80, 280 and 80 pixels wide, in
            // builder order: date, label, destination information, patient code, patient
            // information and status.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter1() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter1 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter1";
            // Every follow-up filter button shown here is wired to ImgBtnFollowUpFilter1_Click,
            // whatever the number in its ID. That one handler serves all six, and it can tell them
            // apart only by the sender.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterLabel() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterLabel = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFollowUpFilterLabel";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter2() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter2 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter2";
            // Same shared follow-up handler as the first button. Only the ID differs.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterDestinationInformation() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterDestinationInformation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFollowUpFilterDestinationInformation";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter3() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter3 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter3";
            // This button also uses the shared follow-up handler.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterPatientCode() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterPatientCode = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFollowUpFilterPatientCode";
            // The patient code filter is one of the two narrowest boxes, at 80 pixels. The status
            // box below has the same width.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter9() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            // Button IDs in this group are not consecutive (1, 2, 3, 9, 4, 12). Any lookup by ID,
            // such as FindControl, must use these exact strings, and each ID must stay unique
            // within the naming container.
            this.ImgBtnFollowUpFilter9 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter9";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterPatientInformation() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterPatientInformation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFollowUpFilterPatientInformation";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(280, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter4() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter4 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter4";
            // This button also runs ImgBtnFollowUpFilter1_Click.
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterStatus() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterStatus = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(Page);
            @__ctrl.ID = "TxtFollowUpFilterStatus";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter12() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter12 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(Page);
            // The last follow-up filter button, ImgBtnFollowUpFilter12, shares the same skin and
            // handler as the other five.
            @__ctrl.ID = "ImgBtnFollowUpFilter12";
            @__ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
    }
}
