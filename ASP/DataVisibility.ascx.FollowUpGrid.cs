/*
 * Builds the follow-up section of the data-visibility user control: a 2150-pixel filter strip of
 * text boxes and image buttons laid out in an HTML table, with the GVFollows grid whose columns
 * line up beneath it. Each builder for a named filter control or for the grid creates the control
 * and assigns it to its field first. It then applies the page's style-sheet skin and sets its own
 * properties, so the field already points at the control while it is being configured. The panel
 * builder calls the text-box and button builders in column order and interleaves them with literal
 * table markup. The grid builder fills the grid's columns, header style and event handlers, and
 * two template columns read each row's data through DataBinding handlers that call Eval.
 */
namespace ASP {
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    /// <summary>
    ///The modules_projects_controls_datavisibility_ascx class.
    ///</summary>
    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility {
        
        /// <summary>
        /// Creates the filter box for the modified-date cell, the seventh cell of the strip. It is
        /// assigned to TxttFollowUpFilterModifiedDate before it is configured. Its 130 px width is
        /// 20 px less than the 150 px "Modifié le" grid column beneath it.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxttFollowUpFilterModifiedDate() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxttFollowUpFilterModifiedDate = @__ctrl;
            // ApplyStyleSheetSkin runs before ID and Width are set, so the explicit 130 px
            // replaces any width from the default skin. If this call came after the Width line,
            // the skin's value would win instead. With no SkinID set, the skin used is the default
            // one for this control type.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxttFollowUpFilterModifiedDate";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(130D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the image button that sits next to the modified-date filter and assigns it to
        /// ImgBtnFollowUpFilter10.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter10() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter10 = @__ctrl;
            // The SkinID has to be set before ApplyStyleSheetSkin, because that call picks the
            // skin by SkinID. If SkinID were set afterwards, the "ImgBtnFilter" skin would not be
            // applied to this button.
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter10";
            // Buttons 10, 6, 11, 8 and 5 all use ImgBtnFollowUpFilter1_Click. The handler can tell
            // which one was clicked only through its sender argument.
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the filter box for the source-information cell. Its 280 px width sits inside the
        /// 300 px SourceInformation column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterSourceInformation() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterSourceInformation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFollowUpFilterSourceInformation";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(280D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the image button that follows the source-information filter and assigns it to
        /// ImgBtnFollowUpFilter6. It uses the same skin and shared click handler as the other
        /// filter buttons.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter6() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter6 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter6";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the filter box for the initial-source cell. It is 230 px wide, 20 px less than
        /// the 250 px "Utilisateur initial" column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterInitialSourceInformation() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterInitialSourceInformation = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFollowUpFilterInitialSourceInformation";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(230D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the image button that follows the initial-source filter and assigns it to
        /// ImgBtnFollowUpFilter11.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter11() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter11 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter11";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the filter box for the RetardNumber cell. It is 80 px wide, inside the 100 px
        /// RetardNumber column.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterRetardNumber() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterRetardNumber = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFollowUpFilterRetardNumber";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(80D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the image button that follows the RetardNumber filter and assigns it to
        /// ImgBtnFollowUpFilter8.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter8() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter8 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter8";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the filter box for the last cell of the strip, which sits above the checkbox
        /// column. It is 80 px wide, inside that column's 100 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFollowUpFilterEchantillon() {
            AnthemExtensions.FilterTextBox @__ctrl;
            @__ctrl = new AnthemExtensions.FilterTextBox();
            this.TxtFollowUpFilterEchantillon = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "TxtFollowUpFilterEchantillon";
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(80D, global::System.Web.UI.WebControls.UnitType.Pixel);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the image button in the last cell of the strip and assigns it to
        /// ImgBtnFollowUpFilter5.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnFollowUpFilter5() {
            Anthem.ImageButton @__ctrl;
            @__ctrl = new Anthem.ImageButton();
            this.ImgBtnFollowUpFilter5 = @__ctrl;
            @__ctrl.SkinID = "ImgBtnFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ImgBtnFollowUpFilter5";
            @__ctrl.Click += new global::System.Web.UI.ImageClickEventHandler(this.ImgBtnFollowUpFilter1_Click);
            return @__ctrl;
        }
        
        /// <summary>
        /// Assembles the filter strip: a white, 20 px high panel that is 2150 px wide, the same
        /// width as GVFollows. It holds a one-row table of eleven filter text boxes, each followed
        /// by its image button in a centred cell.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnllFilterFollowUp() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnllFilterFollowUp = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllFilterFollowUp";
            @__ctrl.BackColor = System.Drawing.Color.White;
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            @__ctrl.Height = new global::System.Web.UI.WebControls.Unit(20D, global::System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(2150D, global::System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends children in call order, so this sequence of calls is the
            // rendered markup. Each literal closes the previous td and opens the next one. Moving
            // a builder call puts its control into a different cell, and leaving out a literal
            // breaks the table structure.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px" +
                                "\">\r\n            <tr>\r\n                <td style=\"width: 130px; height: 20px\">\r\n       " +
                                "             "));
            // The first cell is 130 px wide and holds the date filter. It lines up with the 150 px
            // FollowupDateLabel column, and its button goes in the centred cell that follows.
            AnthemExtensions.FilterTextBox __ctrl1 = this.__BuildControlTxtFollowUpFilterDate();
            @__parser.AddParsedSubObject(__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnFollowUpFilter1();
            @__parser.AddParsedSubObject(__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 280px; height: 20px\"" +
                                ">\r\n                    "));
            // The 280 px label filter goes above the 300 px FollowupLabel column.
            AnthemExtensions.FilterTextBox __ctrl3 = this.__BuildControlTxtFollowUpFilterLabel();
            @__parser.AddParsedSubObject(__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnFollowUpFilter2();
            @__parser.AddParsedSubObject(__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 280px; height: 20px\"" +
                                ">\r\n                    "));
            // The 280 px destination filter goes above the 300 px DestinationInformation column.
            AnthemExtensions.FilterTextBox __ctrl5 = this.__BuildControlTxtFollowUpFilterDestinationInformation();
            @__parser.AddParsedSubObject(__ctrl5);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnFollowUpFilter3();
            @__parser.AddParsedSubObject(__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px" +
                                "\">\r\n                    "));
            // Button IDs do not follow cell order: after button 3, the patient-code filter gets
            // button 9 and the patient-information filter gets button 4. Only the ID, not the
            // number, ties a button to its cell.
            AnthemExtensions.FilterTextBox __ctrl7 = this.__BuildControlTxtFollowUpFilterPatientCode();
            @__parser.AddParsedSubObject(__ctrl7);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnFollowUpFilter9();
            @__parser.AddParsedSubObject(__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 280px; height: 20px\"" +
                                ">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl9 = this.__BuildControlTxtFollowUpFilterPatientInformation();
            @__parser.AddParsedSubObject(__ctrl9);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl10 = this.__BuildControlImgBtnFollowUpFilter4();
            @__parser.AddParsedSubObject(__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td> \r\n                <td style=\"width: 80px; height: 20px" +
                                "\">\r\n                 "));
            // The status filter follows the patient information directly. The hidden SourceRole
            // grid column, which sits between them, gets no filter cell, and its zero width keeps
            // the strip and grid aligned.
            AnthemExtensions.FilterTextBox __ctrl11 = this.__BuildControlTxtFollowUpFilterStatus();
            @__parser.AddParsedSubObject(__ctrl11);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl12 = this.__BuildControlImgBtnFollowUpFilter12();
            @__parser.AddParsedSubObject(__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height: 20px\"" +
                                ">\r\n                    "));
            // The modified-date filter's builder is called here and its button is added in the
            // next cell.
            AnthemExtensions.FilterTextBox __ctrl13 = this.__BuildControlTxttFollowUpFilterModifiedDate();
            @__parser.AddParsedSubObject(__ctrl13);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl14 = this.__BuildControlImgBtnFollowUpFilter10();
            @__parser.AddParsedSubObject(__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>             \r\n                <td style=\"width: 28" +
                                "0px; height: 20px\">\r\n                 "));
            AnthemExtensions.FilterTextBox __ctrl15 = this.__BuildControlTxtFollowUpFilterSourceInformation();
            @__parser.AddParsedSubObject(__ctrl15);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl16 = this.__BuildControlImgBtnFollowUpFilter6();
            @__parser.AddParsedSubObject(__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>  \r\n                <td style=\"width: 23" +
                                "0px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl17 = this.__BuildControlTxtFollowUpFilterInitialSourceInformation();
            @__parser.AddParsedSubObject(__ctrl17);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl18 = this.__BuildControlImgBtnFollowUpFilter11();
            @__parser.AddParsedSubObject(__ctrl18);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>             \r\n                <td style=\"width: 80" +
                                "px; height: 20px\">\r\n                 "));
            AnthemExtensions.FilterTextBox __ctrl19 = this.__BuildControlTxtFollowUpFilterRetardNumber();
            @__parser.AddParsedSubObject(__ctrl19);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl20 = this.__BuildControlImgBtnFollowUpFilter8();
            @__parser.AddParsedSubObject(__ctrl20);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px" +
                                "\">\r\n                 "));
            AnthemExtensions.FilterTextBox __ctrl21 = this.__BuildControlTxtFollowUpFilterEchantillon();
            @__parser.AddParsedSubObject(__ctrl21);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td valign=\"middle\" align=\"center\">\r\n  " +
                                "                  "));
            Anthem.ImageButton __ctrl22 = this.__BuildControlImgBtnFollowUpFilter5();
            @__parser.AddParsedSubObject(__ctrl22);
            // This literal closes the row and the table after the eleventh pair. Code that appends
            // a new filter pair must do so before this literal.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r" +
                                "\n"));
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the data-cell width of the first column to 150 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control115(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(150D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The first grid column displays FollowupDateLabel but has the sort expression
        /// FollowupDate. The Sorting handler therefore receives "FollowupDate", not the name of the
        /// displayed field.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control114() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupDateLabel";
            @__ctrl.HeaderText = "FollowupDateLabel";
            @__ctrl.SortExpression = "FollowupDate";
            // The width helper is applied to ItemStyle, so the 150 px applies to this column's
            // data cells.
            this.__BuildControl__control115(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control117(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(300D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// This column displays FollowupLabel but sorts by FormCode. Clicking its header sends
        /// "FormCode" to the Sorting handler.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control116() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupLabel";
            @__ctrl.HeaderText = "FollowupLabel";
            @__ctrl.SortExpression = "FormCode";
            this.__BuildControl__control117(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control119(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(300D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The DestinationInformation column is 300 px wide and both displays and sorts by that
        /// field.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control118() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DestinationInformation";
            @__ctrl.HeaderText = "DestinationInformation";
            @__ctrl.SortExpression = "DestinationInformation";
            this.__BuildControl__control119(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control121(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The PatientCode column is 100 px wide and both displays and sorts by that field.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control120() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientCode";
            @__ctrl.HeaderText = "PatientCode";
            @__ctrl.SortExpression = "PatientCode";
            this.__BuildControl__control121(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control123(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(300D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The PatientInformation column is 300 px wide and both displays and sorts by that field.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control122() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientInformation";
            @__ctrl.HeaderText = "PatientInformation";
            @__ctrl.SortExpression = "PatientInformation";
            this.__BuildControl__control123(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Zero width goes with the hidden SourceRole column, so that column adds nothing to the
        /// 2150 px total.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control125(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(0D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control124() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SourceRole";
            // Because Visible is false, this column renders no header or data cells. It still
            // holds a place in the Columns collection and in each row's cell indexes.
            @__ctrl.Visible = false;
            @__ctrl.HeaderText = "SourceRole";
            @__ctrl.SortExpression = "SourceRole";
            this.__BuildControl__control125(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control127(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The FollowupStatus column is 100 px wide and lines up under the 80 px status filter.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control126() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FollowupStatus";
            @__ctrl.HeaderText = "FollowupStatus";
            @__ctrl.SortExpression = "FollowupStatus";
            this.__BuildControl__control127(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the label that each row of the "Modifié le" column holds. TemplateControl is set
        /// to this control, so the Eval in the DataBinding handler is evaluated through this user
        /// control.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control130() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblUpdateLabel";
            // The handler runs when the row containing this label is data-bound, and fills in the
            // label's text.
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control130);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the label's text from the row's LastUpdateLabel value. this.Eval reads the data
        /// item currently being bound, which is this row's item. Convert.ToString returns an empty
        /// string for null or DBNull, so an empty value leaves the cell blank. Values that are not
        /// strings are formatted with the current culture, for example a date in the culture's date
        /// format.
        /// </summary>
        public void __DataBinding__control130(object sender, System.EventArgs e) {
            Anthem.Label target = ((Anthem.Label)(sender));
            // This cast requires the label's BindingContainer to implement IDataItemContainer,
            // which a GridViewRow does. Any other container raises InvalidCastException.
            System.Web.UI.IDataItemContainer Container = ((System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Text = System.Convert.ToString(this.Eval("LastUpdateLabel"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Fills one row's template cell with whitespace, the label and whitespace. The template
        /// runs once per data row, so each row gets its own LblUpdateLabel. The GridViewRow acts as
        /// a naming container, which keeps the rendered IDs distinct.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control129(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            "));
            Anthem.Label __ctrl1 = this.__BuildControl__control130();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("             \r\n            "));
        }
        
        /// <summary>
        /// Sets the data-cell width of the "Modifié le" column to 150 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control131(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(150D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// This template column has the French header "Modifié le". It shows LastUpdateLabel
        /// through its label but sorts by LastUpdate.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control128() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            // The second argument is null, so no extract-values method is supplied. The column
            // only displays data and hands no bound values back on update.
            @__ctrl.ItemTemplate = ((System.Web.UI.ITemplate)(new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control129), null)));
            @__ctrl.HeaderText = "Modifié le";
            @__ctrl.SortExpression = "LastUpdate";
            this.__BuildControl__control131(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control133(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(300D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The SourceInformation column is 300 px wide and both displays and sorts by that field.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control132() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SourceInformation";
            @__ctrl.HeaderText = "SourceInformation";
            @__ctrl.SortExpression = "SourceInformation";
            this.__BuildControl__control133(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the data-cell width of the initial-source column to 250 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control135(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(250D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// This column uses the French header "Utilisateur initial", where most columns use their
        /// field name as the header.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control134() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InitialSourceInformation";
            @__ctrl.HeaderText = "Utilisateur initial";
            // This column sorts by its own InitialSourceInformation value.
            @__ctrl.SortExpression = "InitialSourceInformation";
            this.__BuildControl__control135(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control137(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The RetardNumber column is 100 px wide and both displays and sorts by that field.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control136() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "RetardNumber";
            @__ctrl.HeaderText = "RetardNumber";
            @__ctrl.SortExpression = "RetardNumber";
            this.__BuildControl__control137(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Creates the checkbox shown in each row of the last column. Enabled is false, so it only
        /// displays the flag. A disabled input is not posted back, so its Checked state never comes
        /// from the browser.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.CheckBox __BuildControl__control140() {
            System.Web.UI.WebControls.CheckBox @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.CheckBox();
            @__ctrl.TemplateControl = this;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "chkEchantillonFlag";
            @__ctrl.Enabled = false;
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control140);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets Checked by casting the row's EchantillonFlag value directly to bool. The value must
        /// be a boxed boolean: null throws NullReferenceException and DBNull throws
        /// InvalidCastException.
        /// </summary>
        public void __DataBinding__control140(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.CheckBox target = ((System.Web.UI.WebControls.CheckBox)(sender));
            System.Web.UI.IDataItemContainer Container = ((System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Checked = ((bool)(this.Eval("EchantillonFlag")));
        }
        
        /// <summary>
        /// Fills one row's template cell with whitespace, the checkbox and whitespace. The template
        /// runs once per data row, so each row gets its own chkEchantillonFlag.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control139(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
            System.Web.UI.WebControls.CheckBox __ctrl1 = this.__BuildControl__control140();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                "));
        }
        
        /// <summary>
        /// Sets the data-cell width of the checkbox column to 100 px.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control141(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new global::System.Web.UI.WebControls.Unit(100D, global::System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// The checkbox column sets no HeaderText. It sorts by EchantillonFlagCode, not by the
        /// EchantillonFlag value it displays.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control138() {
            System.Web.UI.WebControls.TemplateField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.TemplateField();
            @__ctrl.ItemTemplate = ((System.Web.UI.ITemplate)(new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control139), null)));
            @__ctrl.SortExpression = "EchantillonFlagCode";
            this.__BuildControl__control141(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the twelve fields in display order, and each row's cell indexes follow this order,
        /// with the hidden SourceRole at index 5. Leaving out SourceRole, the widths are 150, 300,
        /// 300, 100, 300, 100, 150, 300, 250, 100 and 100. These sum to 2150, the grid and panel
        /// width, and match the eleven filter cells in PnllFilterFollowUp one for one.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control113(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.BoundField __ctrl1 = this.__BuildControl__control114();
            __ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.BoundField __ctrl2 = this.__BuildControl__control116();
            __ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.BoundField __ctrl3 = this.__BuildControl__control118();
            __ctrl.Add(__ctrl3);
            System.Web.UI.WebControls.BoundField __ctrl4 = this.__BuildControl__control120();
            __ctrl.Add(__ctrl4);
            System.Web.UI.WebControls.BoundField __ctrl5 = this.__BuildControl__control122();
            __ctrl.Add(__ctrl5);
            System.Web.UI.WebControls.BoundField __ctrl6 = this.__BuildControl__control124();
            __ctrl.Add(__ctrl6);
            System.Web.UI.WebControls.BoundField __ctrl7 = this.__BuildControl__control126();
            __ctrl.Add(__ctrl7);
            System.Web.UI.WebControls.TemplateField __ctrl8 = this.__BuildControl__control128();
            __ctrl.Add(__ctrl8);
            System.Web.UI.WebControls.BoundField __ctrl9 = this.__BuildControl__control132();
            __ctrl.Add(__ctrl9);
            System.Web.UI.WebControls.BoundField __ctrl10 = this.__BuildControl__control134();
            __ctrl.Add(__ctrl10);
            System.Web.UI.WebControls.BoundField __ctrl11 = this.__BuildControl__control136();
            __ctrl.Add(__ctrl11);
            System.Web.UI.WebControls.TemplateField __ctrl12 = this.__BuildControl__control138();
            __ctrl.Add(__ctrl12);
        }
        
        /// <summary>
        /// The header row gets the "ms-formlabel FixedHeader" class and left alignment. This
        /// parallels the "FixedFilter" class on the filter panel.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control142(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
            __ctrl.HorizontalAlign = global::System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        
        /// <summary>
        /// Creates GVFollows and assigns it to its field. It then configures paging and sorting,
        /// adds the declared columns and header style, and hooks the row, selection and sorting
        /// handlers.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVFollows() {
            AnthemExtensions.GridView @__ctrl;
            @__ctrl = new AnthemExtensions.GridView();
            this.GVFollows = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVFollows";
            // Paging is on but the pager row is hidden. Rows are still split into pages of
            // PageSize, but no built-in pager links render, so the page only changes when
            // PageIndex is set in code.
            @__ctrl.AllowPaging = true;
            @__ctrl.PagerSettings.Visible = false;
            @__ctrl.AllowSorting = true;
            // With AutoGenerateColumns off, only the twelve fields added by
            // __BuildControl__control113 appear. Columns are not created from the data source.
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.RowCommand;
            @__ctrl.Width = new global::System.Web.UI.WebControls.Unit(2150D, global::System.Web.UI.WebControls.UnitType.Pixel);
            this.__BuildControl__control113(@__ctrl.Columns);
            this.__BuildControl__control142(@__ctrl.HeaderStyle);
            // RowDataBound fires after each row has been data-bound. By then the template label
            // and checkbox in that row already hold their values.
            @__ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVFollows_RowDataBound);
            @__ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVFollows_SelectedIndexChanging);
            // The Sorting handler receives the clicked column's SortExpression. For example,
            // clicking the FollowupLabel header sends "FormCode", and clicking the checkbox column
            // sends "EchantillonFlagCode".
            @__ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVFollows_Sorting);
            return @__ctrl;
        }
    }
}
