/*
 * Builds a patient filter strip and the matching columns of a data grid for a data-visibility
 * control. One method assembles a white, fixed-size panel whose single HTML table row alternates a
 * filter text box cell with an image button cell for nineteen patient fields, adding literal
 * markup and child controls in strict sequence. Nineteen BoundField builders each define one
 * column and hand its item style to a small helper that sets the cell width in pixels. A
 * collection method adds those columns in the same left-to-right order as the filter row, and the
 * panel's 2820 px width is exactly the sum of the column widths, so a change to a column's order
 * or size needs the same change on the filter side. A last helper supplies a left-aligned header
 * style.
 */
namespace ASP
{
    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility
    {
        #region "ControlBuilder methods"
        /// <summary>
        /// Debuggers treat members marked DebuggerNonUserCode as non-user code and step over them;
        /// every builder below carries the same attribute. This method creates the filter panel,
        /// stores it in PnlFilterPatient, fills it with nineteen filter box and button pairs
        /// wrapped in table markup, and returns the same instance.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlFilterPatient() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            // The field and the return value point to the same panel, so code elsewhere in the
            // class can reach the filter strip through PnlFilterPatient once this method has run.
            PnlFilterPatient = @__ctrl;
            // The stylesheet skin is applied before any explicit property is set, so the
            // assignments that follow override skin values. If this call moved below them, the
            // theme could overwrite the colour, CSS classes and size.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlFilterPatient";
            @__ctrl.BackColor = System.Drawing.Color.White;
            // Two CSS classes separated by a space, both rendered on the panel's outer element.
            @__ctrl.CssClass = "ms-formlabel FixedFilter";
            // 20 px matches the height: 20px given to the table and to every text cell in the
            // literal markup below.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(20, System.Web.UI.WebControls.UnitType.Pixel);
            // 2820 px is the sum of the nineteen ItemStyle widths set further down:
            // 100+100+100+150+130+100+150+80+150+200+300+100+120+300+100+120+300+100+120 = 2820.
            // The fixed text cells add up to 2450 px, which leaves 370 px for the nineteen button
            // cells that have no width of their own.
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(2820, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are appended through IParserAccessor.AddParsedSubObject, the same path used
            // when markup is parsed. Each call adds to the end of the panel's child list, so the
            // order of the calls below is the order in which the controls render.
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The first literal opens the table, the row and the first 80 px cell. Every later
            // literal closes the previous cell and opens the next one, so literals and controls
            // must strictly alternate. Dropping or reordering one leaves a cell unclosed or places
            // a control in the wrong column.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n            <tr>\r\n                <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl12;
            // Each filter control comes from its own builder method, and the control it returns is
            // added as-is. The patient code box fills the first 80 px cell, 20 px narrower than
            // the 100 px PatientCode column.
            __ctrl12 = this.__BuildControlTxtPatientFilterPatientCode();
            __parser.AddParsedSubObject(__ctrl12);
            // Button cells are centred vertically and horizontally and have no width, so their
            // width comes from their content. This is why the text cells are kept narrower than
            // their columns.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl13;
            // Button suffixes do not follow position. PatientFilter0 through 4 fill the first five
            // button cells, the status cell uses ImgBtnFilter16, PatientFilter5 through 15 follow,
            // and the last two cells use ImgBtnFilter18 and then ImgBtnFilter17.
            __ctrl13 = this.__BuildControlImgBtnPatientFilter0();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl14;
            // The second pair, Name, sits in an 80 px cell over the 100 px Name column.
            __ctrl14 = this.__BuildControlTxtPatientFilterName();
            __parser.AddParsedSubObject(__ctrl14);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl15;
            __ctrl15 = this.__BuildControlImgBtnPatientFilter1();
            __parser.AddParsedSubObject(__ctrl15);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl16;
            __ctrl16 = this.__BuildControlTxtPatientFilterFirstName();
            __parser.AddParsedSubObject(__ctrl16);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl17;
            __ctrl17 = this.__BuildControlImgBtnPatientFilter2();
            __parser.AddParsedSubObject(__ctrl17);
            // The begin-treatment box gets 130 px, 20 less than the 150 px width of the fourth
            // column.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl18;
            __ctrl18 = this.__BuildControlTxtPatientFilterBeginTreatementDateLabel();
            __parser.AddParsedSubObject(__ctrl18);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl19;
            __ctrl19 = this.__BuildControlImgBtnPatientFilter3();
            __parser.AddParsedSubObject(__ctrl19);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 110px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl20;
            // The inscription date cell is 110 px against a 130 px column, keeping the same 20 px
            // margin as most pairs.
            __ctrl20 = this.__BuildControlTxtPatientFilterInscriptionDateLabel();
            __parser.AddParsedSubObject(__ctrl20);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl21;
            __ctrl21 = this.__BuildControlImgBtnPatientFilter4();
            __parser.AddParsedSubObject(__ctrl21);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl22;
            // The status box is the sixth pair. Its button, built next, is the first one whose
            // name leaves the PatientFilter sequence.
            __ctrl22 = this.__BuildControlTxtFilterStatusLabel();
            __parser.AddParsedSubObject(__ctrl22);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl23;
            // ImgBtnFilter16 goes between PatientFilter4 and PatientFilter5 in the rendered row.
            __ctrl23 = this.__BuildControlImgBtnFilter16();
            __parser.AddParsedSubObject(__ctrl23);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl24;
            // The birth date box fills a 130 px cell over the 150 px BirthDate column.
            __ctrl24 = this.__BuildControlTxtPatientFilterBirthDate();
            __parser.AddParsedSubObject(__ctrl24);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl25;
            __ctrl25 = this.__BuildControlImgBtnPatientFilter5();
            __parser.AddParsedSubObject(__ctrl25);
            // The sex cell is 70 px against an 80 px column. It is the only pair with a 10 px
            // margin instead of 20 px, which is why the margins total 18 × 20 + 10 = 370 px.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 70px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl26;
            __ctrl26 = this.__BuildControlTxtPatientFilterSexLabel();
            __parser.AddParsedSubObject(__ctrl26);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl27;
            __ctrl27 = this.__BuildControlImgBtnPatientFilter6();
            __parser.AddParsedSubObject(__ctrl27);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 130px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl28;
            __ctrl28 = this.__BuildControlTxtPatientFilterFamilySituationLabel();
            __parser.AddParsedSubObject(__ctrl28);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl29;
            __ctrl29 = this.__BuildControlImgBtnPatientFilter7();
            __parser.AddParsedSubObject(__ctrl29);
            // The confidential data cell is 180 px, paired with the 200 px tenth column.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 180px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl30;
            __ctrl30 = this.__BuildControlTxtPatientFilterConfidentialData();
            __parser.AddParsedSubObject(__ctrl30);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl31;
            __ctrl31 = this.__BuildControlImgBtnPatientFilter8();
            __parser.AddParsedSubObject(__ctrl31);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 280px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl32;
            // The address box takes a 280 px cell under the 300 px AddressComplete column.
            __ctrl32 = this.__BuildControlTxtPatientFilterAddressComplete();
            __parser.AddParsedSubObject(__ctrl32);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl33;
            __ctrl33 = this.__BuildControlImgBtnPatientFilter9();
            __parser.AddParsedSubObject(__ctrl33);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl34;
            // Break flag, break date and break subject take three consecutive pairs of 80, 100 and
            // 280 px cells, matching columns of 100, 120 and 300 px.
            __ctrl34 = this.__BuildControlTxtPatientFilterBreakFlag();
            __parser.AddParsedSubObject(__ctrl34);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl35;
            __ctrl35 = this.__BuildControlImgBtnPatientFilter10();
            __parser.AddParsedSubObject(__ctrl35);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 100px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl36;
            __ctrl36 = this.__BuildControlTxtPatientFilterBreakDate();
            __parser.AddParsedSubObject(__ctrl36);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl37;
            __ctrl37 = this.__BuildControlImgBtnPatientFilter11();
            __parser.AddParsedSubObject(__ctrl37);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 280px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl38;
            __ctrl38 = this.__BuildControlTxtPatientFilterBreakSubject();
            __parser.AddParsedSubObject(__ctrl38);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl39;
            __ctrl39 = this.__BuildControlImgBtnPatientFilter12();
            __parser.AddParsedSubObject(__ctrl39);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl40;
            // The stop group repeats the 80, 100 and 280 px pattern of the break group.
            __ctrl40 = this.__BuildControlTxtPatientFilterStopFlag();
            __parser.AddParsedSubObject(__ctrl40);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl41;
            __ctrl41 = this.__BuildControlImgBtnPatientFilter13();
            __parser.AddParsedSubObject(__ctrl41);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 100px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl42;
            __ctrl42 = this.__BuildControlTxtPatientFilterStopDate();
            __parser.AddParsedSubObject(__ctrl42);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl43;
            __ctrl43 = this.__BuildControlImgBtnPatientFilter14();
            __parser.AddParsedSubObject(__ctrl43);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 280px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl44;
            // By position, the stop subject box is the seventeenth pair and sits over the column
            // whose DataField is StopLabel.
            __ctrl44 = this.__BuildControlTxtPatientFilterStopSubject();
            __parser.AddParsedSubObject(__ctrl44);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl45;
            __ctrl45 = this.__BuildControlImgBtnPatientFilter15();
            __parser.AddParsedSubObject(__ctrl45);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                 <td style=\"width: 80px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl46;
            // The end-of-programme flag box is the eighteenth pair. Its button is ImgBtnFilter18.
            __ctrl46 = this.__BuildControlTxtFilterEndOfProgrammFlagLabel();
            __parser.AddParsedSubObject(__ctrl46);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl47;
            // ImgBtnFilter18 is added here, before ImgBtnFilter17, so the higher suffix renders
            // further left.
            __ctrl47 = this.__BuildControlImgBtnFilter18();
            __parser.AddParsedSubObject(__ctrl47);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td style=\"width: 100px; height: 20px\">\r\n                    "));
            AnthemExtensions.FilterTextBox __ctrl48;
            // The last pair, end-of-programme date, is an 80 px cell text box set here in a 100 px
            // cell, paired with the 120 px final column.
            __ctrl48 = this.__BuildControlTxtFilterDateEndOfProgramm();
            __parser.AddParsedSubObject(__ctrl48);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td valign=\"middle\" align=\"center\">\r\n                    "));
            Anthem.ImageButton __ctrl49;
            __ctrl49 = this.__BuildControlImgBtnFilter17();
            __parser.AddParsedSubObject(__ctrl49);
            // The final literal closes the last cell, the row and the table. Any new pair must be
            // inserted before this call, with its own opening and closing literals.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            // The caller receives the same object already stored in PnlFilterPatient.
            return @__ctrl;
        }
        
        /// <summary>
        /// Helper for the PatientCode column's item style. It changes the passed TableItemStyle in
        /// place rather than returning a new one, setting the data cells to 100 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control67(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Builds the first grid column. DataField names the property read from each bound item,
        /// HeaderText is the caption shown, and SortExpression is the value handed to sorting when
        /// the header is used; here all three are PatientCode.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control66() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "PatientCode";
            @__ctrl.HeaderText = "PatientCode";
            @__ctrl.SortExpression = "PatientCode";
            // ItemStyle is a reference to the field's own style object, so the width the helper
            // sets stays on this column.
            this.__BuildControl__control67(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Sets the Name column's data cells to 100 px, matching the 80 px filter cell plus its
        /// button cell.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control69(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Second column. It shows and sorts by Name under the header Name.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control68() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "Name";
            @__ctrl.HeaderText = "Name";
            @__ctrl.SortExpression = "Name";
            this.__BuildControl__control69(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The FirstName column is also 100 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control71(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Third column. It reads, labels and sorts by FirstName.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control70() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FirstName";
            @__ctrl.HeaderText = "FirstName";
            @__ctrl.SortExpression = "FirstName";
            this.__BuildControl__control71(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// 150 px for the begin-treatment column, the first column wider than 100 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control73(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Fourth column. It displays BeginTreatementDateLabel but sorts with BeginTreatementDate,
        /// so the text shown and the sort key use different names.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control72() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "BeginTreatementDateLabel";
            // The header drops the Label suffix that DataField carries.
            @__ctrl.HeaderText = "BeginTreatementDate";
            @__ctrl.SortExpression = "BeginTreatementDate";
            this.__BuildControl__control73(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The inscription date column is 130 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control75(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(130, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Fifth column. It displays InscriptionDateLabel and sorts with InscriptionDate, the same
        /// display-versus-sort split as the column before.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control74() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "InscriptionDateLabel";
            @__ctrl.HeaderText = "InscriptionDate";
            @__ctrl.SortExpression = "InscriptionDate";
            this.__BuildControl__control75(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The status column is 100 px wide.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control77(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Sixth column. StatusLabel serves as data field, header and sort expression alike.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control76() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "StatusLabel";
            @__ctrl.HeaderText = "StatusLabel";
            @__ctrl.SortExpression = "StatusLabel";
            this.__BuildControl__control77(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The birth date column is 150 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control79(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Seventh column. Cells show BirthDateLabel while sorting uses BirthDate, under the header
        /// BirthDate.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control78() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "BirthDateLabel";
            @__ctrl.HeaderText = "BirthDate";
            @__ctrl.SortExpression = "BirthDate";
            this.__BuildControl__control79(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The sex column is 80 px, the narrowest of the nineteen.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control81(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(80, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Eighth column. The header reads Sex, while both the displayed value and the sort use
        /// SexLabel, so here the sort key matches the shown field.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control80() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "SexLabel";
            @__ctrl.HeaderText = "Sex";
            @__ctrl.SortExpression = "SexLabel";
            this.__BuildControl__control81(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The family situation column is 150 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control83(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Ninth column. The header is FamilySituation, and display and sorting both use
        /// FamilySituationLabel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control82() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "FamilySituationLabel";
            @__ctrl.HeaderText = "FamilySituation";
            @__ctrl.SortExpression = "FamilySituationLabel";
            this.__BuildControl__control83(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The confidential data column is 200 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control85(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(200, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Tenth column. ConfidentialData is used unchanged for data, header and sort.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control84() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "ConfidentialData";
            @__ctrl.HeaderText = "ConfidentialData";
            @__ctrl.SortExpression = "ConfidentialData";
            this.__BuildControl__control85(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The address column is 300 px, one of the three widest.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control87(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Eleventh column. AddressComplete supplies data, header and sort.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control86() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "AddressComplete";
            @__ctrl.HeaderText = "AddressComplete";
            @__ctrl.SortExpression = "AddressComplete";
            this.__BuildControl__control87(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The break flag column is 100 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control89(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Twelfth column. BreakFlagLabel is used for display, header and sort.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control88() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "BreakFlagLabel";
            @__ctrl.HeaderText = "BreakFlagLabel";
            @__ctrl.SortExpression = "BreakFlagLabel";
            this.__BuildControl__control89(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The break date column is 120 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control91(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Thirteenth column. Unlike the earlier date columns, it sorts by BreakDateLabel, the same
        /// name it displays.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control90() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "BreakDateLabel";
            @__ctrl.HeaderText = "BreakDateLabel";
            @__ctrl.SortExpression = "BreakDateLabel";
            this.__BuildControl__control91(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The break subject column is 300 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control93(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Fourteenth column. BreakSubject is used for all three settings.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control92() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "BreakSubject";
            @__ctrl.HeaderText = "BreakSubject";
            @__ctrl.SortExpression = "BreakSubject";
            this.__BuildControl__control93(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The stop flag column is 100 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control95(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Fifteenth column. StopFlagLabel is used for display, header and sort.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control94() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "StopFlagLabel";
            @__ctrl.HeaderText = "StopFlagLabel";
            @__ctrl.SortExpression = "StopFlagLabel";
            this.__BuildControl__control95(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The stop date column is 120 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control97(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Sixteenth column. It displays and sorts by StopDateLabel, like the break date column.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control96() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "StopDateLabel";
            @__ctrl.HeaderText = "StopDateLabel";
            @__ctrl.SortExpression = "StopDateLabel";
            this.__BuildControl__control97(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// This 300 px column is the last of the three widest.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control99(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(300, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Seventeenth column, built from StopLabel for data, header and sort. It is the column
        /// below the stop subject filter box.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control98() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "StopLabel";
            @__ctrl.HeaderText = "StopLabel";
            @__ctrl.SortExpression = "StopLabel";
            this.__BuildControl__control99(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The end-of-programme flag column is 100 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control101(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Eighteenth column. EndOfProgrammFlagLabel supplies data, header and sort.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control100() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "EndOfProgrammFlagLabel";
            @__ctrl.HeaderText = "EndOfProgrammFlagLabel";
            @__ctrl.SortExpression = "EndOfProgrammFlagLabel";
            this.__BuildControl__control101(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// The final column is 120 px. It brings the running total of widths to 2820 px, the panel
        /// width.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control103(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        /// <summary>
        /// Nineteenth column. It displays DateEndOfProgrammLabel but sorts with DateEndOfProgramm.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control102() {
            System.Web.UI.WebControls.BoundField @__ctrl;
            @__ctrl = new System.Web.UI.WebControls.BoundField();
            @__ctrl.DataField = "DateEndOfProgrammLabel";
            @__ctrl.HeaderText = "DateEndOfProgrammLabel";
            // The sort expression omits the Label suffix used for display.
            @__ctrl.SortExpression = "DateEndOfProgramm";
            this.__BuildControl__control103(@__ctrl.ItemStyle);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the passed field collection. Each builder creates a fresh BoundField and Add
        /// appends it, so the position in the collection is the column position, left to right from
        /// PatientCode to DateEndOfProgrammLabel. This order must match the filter row. Running the
        /// method twice on the same collection would append nineteen more columns.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control65(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.BoundField __ctrl1;
            // Column 0 is PatientCode. The local names __ctrl1 to __ctrl19 are independent of the
            // same-named locals in the panel builder.
            __ctrl1 = this.__BuildControl__control66();
            __ctrl.Add(__ctrl1);
            System.Web.UI.WebControls.BoundField __ctrl2;
            __ctrl2 = this.__BuildControl__control68();
            __ctrl.Add(__ctrl2);
            System.Web.UI.WebControls.BoundField __ctrl3;
            __ctrl3 = this.__BuildControl__control70();
            __ctrl.Add(__ctrl3);
            System.Web.UI.WebControls.BoundField __ctrl4;
            __ctrl4 = this.__BuildControl__control72();
            __ctrl.Add(__ctrl4);
            System.Web.UI.WebControls.BoundField __ctrl5;
            __ctrl5 = this.__BuildControl__control74();
            __ctrl.Add(__ctrl5);
            System.Web.UI.WebControls.BoundField __ctrl6;
            // Column 5, the status column, is the one whose filter button is ImgBtnFilter16 in the
            // row above.
            __ctrl6 = this.__BuildControl__control76();
            __ctrl.Add(__ctrl6);
            System.Web.UI.WebControls.BoundField __ctrl7;
            __ctrl7 = this.__BuildControl__control78();
            __ctrl.Add(__ctrl7);
            System.Web.UI.WebControls.BoundField __ctrl8;
            __ctrl8 = this.__BuildControl__control80();
            __ctrl.Add(__ctrl8);
            System.Web.UI.WebControls.BoundField __ctrl9;
            __ctrl9 = this.__BuildControl__control82();
            __ctrl.Add(__ctrl9);
            System.Web.UI.WebControls.BoundField __ctrl10;
            __ctrl10 = this.__BuildControl__control84();
            __ctrl.Add(__ctrl10);
            System.Web.UI.WebControls.BoundField __ctrl11;
            __ctrl11 = this.__BuildControl__control86();
            __ctrl.Add(__ctrl11);
            System.Web.UI.WebControls.BoundField __ctrl12;
            __ctrl12 = this.__BuildControl__control88();
            __ctrl.Add(__ctrl12);
            System.Web.UI.WebControls.BoundField __ctrl13;
            __ctrl13 = this.__BuildControl__control90();
            __ctrl.Add(__ctrl13);
            System.Web.UI.WebControls.BoundField __ctrl14;
            __ctrl14 = this.__BuildControl__control92();
            __ctrl.Add(__ctrl14);
            System.Web.UI.WebControls.BoundField __ctrl15;
            __ctrl15 = this.__BuildControl__control94();
            __ctrl.Add(__ctrl15);
            System.Web.UI.WebControls.BoundField __ctrl16;
            __ctrl16 = this.__BuildControl__control96();
            __ctrl.Add(__ctrl16);
            System.Web.UI.WebControls.BoundField __ctrl17;
            // Column 16 is StopLabel, followed by the two end-of-programme columns that pair with
            // ImgBtnFilter18 and ImgBtnFilter17.
            __ctrl17 = this.__BuildControl__control98();
            __ctrl.Add(__ctrl17);
            System.Web.UI.WebControls.BoundField __ctrl18;
            __ctrl18 = this.__BuildControl__control100();
            __ctrl.Add(__ctrl18);
            System.Web.UI.WebControls.BoundField __ctrl19;
            __ctrl19 = this.__BuildControl__control102();
            __ctrl.Add(__ctrl19);
        }
        
        /// <summary>
        /// Configures a header TableItemStyle passed in by its caller. It applies two CSS classes
        /// and left alignment, and it sets no width, so header cells take the widths defined by the
        /// item styles above.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control104(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        #endregion
    }
}
