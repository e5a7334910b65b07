namespace ASP {
    
    
    /// <summary>
    /// modules_projects_controls_datavisibility_ascx class which represents the Compiled form of this Web User Control.
    /// </summary>
    public partial class modules_projects_controls_datavisibility_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility {
        
        #region Control Rendering - DataVisibility.ascx
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPriseEnChargeGeographicalSectorLabel() {
            AnthemExtensions.FilterTextBox __ctrl;
            this.TxtFilterPriseEnChargeGeographicalSectorLabel = new AnthemExtensions.FilterTextBox();
            __ctrl = this.TxtFilterPriseEnChargeGeographicalSectorLabel;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterPriseEnChargeGeographicalSectorLabel";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter3() {
            Anthem.ImageButton __ctrl;
            this.ImgBtnPriseEnChargeFilter3 = new Anthem.ImageButton();
            __ctrl = this.ImgBtnPriseEnChargeFilter3;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPriseEnChargeFilter3";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPriseEnChargeEducatorName() {
            AnthemExtensions.FilterTextBox __ctrl;
            this.TxtFilterPriseEnChargeEducatorName = new AnthemExtensions.FilterTextBox();
            __ctrl = this.TxtFilterPriseEnChargeEducatorName;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterPriseEnChargeEducatorName";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter4() {
            Anthem.ImageButton __ctrl;
            this.ImgBtnPriseEnChargeFilter4 = new Anthem.ImageButton();
            __ctrl = this.ImgBtnPriseEnChargeFilter4;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPriseEnChargeFilter4";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtFilterPriseEnChargeCoordinatorName() {
            AnthemExtensions.FilterTextBox __ctrl;
            this.TxtFilterPriseEnChargeCoordinatorName = new AnthemExtensions.FilterTextBox();
            __ctrl = this.TxtFilterPriseEnChargeCoordinatorName;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtFilterPriseEnChargeCoordinatorName";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(130D, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter5() {
            Anthem.ImageButton __ctrl;
            this.ImgBtnPriseEnChargeFilter5 = new Anthem.ImageButton();
            __ctrl = this.ImgBtnPriseEnChargeFilter5;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPriseEnChargeFilter5";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtPriseEnChargeFilterBeginDate() {
            AnthemExtensions.FilterTextBox __ctrl;
            this.TxtPriseEnChargeFilterBeginDate = new AnthemExtensions.FilterTextBox();
            __ctrl = this.TxtPriseEnChargeFilterBeginDate;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtPriseEnChargeFilterBeginDate";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter6() {
            Anthem.ImageButton __ctrl;
            this.ImgBtnPriseEnChargeFilter6 = new Anthem.ImageButton();
            __ctrl = this.ImgBtnPriseEnChargeFilter6;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPriseEnChargeFilter6";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.FilterTextBox __BuildControlTxtPriseEnChargeFilterEndDate() {
            AnthemExtensions.FilterTextBox __ctrl;
            this.TxtPriseEnChargeFilterEndDate = new AnthemExtensions.FilterTextBox();
            __ctrl = this.TxtPriseEnChargeFilterEndDate;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "TxtPriseEnChargeFilterEndDate";
            __ctrl.Width = new System.Web.UI.WebControls.Unit(100D, System.Web.UI.WebControls.UnitType.Pixel);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.ImageButton __BuildControlImgBtnPriseEnChargeFilter7() {
            Anthem.ImageButton __ctrl;
            this.ImgBtnPriseEnChargeFilter7 = new Anthem.ImageButton();
            __ctrl = this.ImgBtnPriseEnChargeFilter7;
            __ctrl.SkinID = "ImgBtnFilter";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "ImgBtnPriseEnChargeFilter7";
            __ctrl.Click += new System.Web.UI.ImageClickEventHandler(this.ImgBtnPriseEnChargeFilter1_Click);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPanel1() {
            Anthem.Panel __ctrl;
            this.Panel1 = new Anthem.Panel();
            __ctrl = this.Panel1;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "Panel1";
            __ctrl.BackColor = System.Drawing.Color.White;
            __ctrl.CssClass = "ms-formlabel FixedFilter";
            __ctrl.Height = new System.Web.UI.WebControls.Unit(20D, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(1214D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
    <table border=""0"" cellpadding=""0"" cellspacing=""0"" style=""height: 20px;width:1214px"">
        <tr>
         <td colspan=""2"" style=""width: 180px; height: 20px"">        
            ")));
            AnthemExtensions.FilterTextBox __ctrl1 = this.__BuildControlTxtFilterPriseEnChargeDoctorName();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl2 = this.__BuildControlImgBtnPriseEnChargeFilter1();
            __parser.AddParsedSubObject(__ctrl2);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td style=""width: 304px; height: 20px"">
            ")));
            AnthemExtensions.FilterTextBox __ctrl3 = this.__BuildControlTxtFilterPriseEnChargeStructName();
            __parser.AddParsedSubObject(__ctrl3);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl4 = this.__BuildControlImgBtnPriseEnChargeFilter2();
            __parser.AddParsedSubObject(__ctrl4);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td style=""width: 130px; height: 20px"">
            ")));
            AnthemExtensions.FilterTextBox __ctrl5 = this.__BuildControlTxtFilterPriseEnChargeGeographicalSectorLabel();
            __parser.AddParsedSubObject(__ctrl5);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td  valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl6 = this.__BuildControlImgBtnPriseEnChargeFilter3();
            __parser.AddParsedSubObject(__ctrl6);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td style=""width: 130px; height: 20px"">
            ")));
            AnthemExtensions.FilterTextBox __ctrl7 = this.__BuildControlTxtFilterPriseEnChargeEducatorName();
            __parser.AddParsedSubObject(__ctrl7);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td  valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl8 = this.__BuildControlImgBtnPriseEnChargeFilter4();
            __parser.AddParsedSubObject(__ctrl8);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
         <td style=""width: 130px; height: 20px"">
            ")));
            AnthemExtensions.FilterTextBox __ctrl9 = this.__BuildControlTxtFilterPriseEnChargeCoordinatorName();
            __parser.AddParsedSubObject(__ctrl9);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
         </td>
         <td  valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl10 = this.__BuildControlImgBtnPriseEnChargeFilter5();
            __parser.AddParsedSubObject(__ctrl10);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
        <td style=""width: 100px; height: 20px"">
            ")));
            AnthemExtensions.FilterTextBox __ctrl11 = this.__BuildControlTxtPriseEnChargeFilterBeginDate();
            __parser.AddParsedSubObject(__ctrl11);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
         </td>
         <td  valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl12 = this.__BuildControlImgBtnPriseEnChargeFilter6();
            __parser.AddParsedSubObject(__ctrl12);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
        <td style=""width: 100px; height: 20px"">
            ")));
            AnthemExtensions.FilterTextBox __ctrl13 = this.__BuildControlTxtPriseEnChargeFilterEndDate();
            __parser.AddParsedSubObject(__ctrl13);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
         </td>
         <td  valign=""middle"" align=""center"" style=""width: 20px; height: 20px"">
            ")));
            Anthem.ImageButton __ctrl14 = this.__BuildControlImgBtnPriseEnChargeFilter7();
            __parser.AddParsedSubObject(__ctrl14);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
        </td>
        </tr>
    </table>
")));
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.CheckBox __BuildControl__control162() {
            Anthem.CheckBox __ctrl;
            __ctrl = new Anthem.CheckBox();
            __ctrl.TemplateControl = this;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblActive";
            __ctrl.Enabled = false;
            __ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control162);
            return __ctrl;
        }
        
        public void __DataBinding__control162(object sender, System.EventArgs e) {
            Anthem.CheckBox target;
            global::System.Web.UI.IDataItemContainer container;
            target = ((Anthem.CheckBox)(sender));
            container = ((global::System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Checked = ((bool)(this.Eval("ActivityFlag")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control161(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                ")));
            Anthem.CheckBox __ctrl1 = this.__BuildControl__control162();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                
                ")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control163(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(50D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control160() {
            System.Web.UI.WebControls.TemplateField __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control161), null);
            __ctrl.SortExpression = "ActivityFlagCode";
            this.__BuildControl__control163(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control166() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblDoctorName";
            __ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control166);
            return __ctrl;
        }
        
        public void __DataBinding__control166(object sender, System.EventArgs e) {
            Anthem.Label target;
            global::System.Web.UI.IDataItemContainer container;
            target = ((Anthem.Label)(sender));
            container = ((global::System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Text = global::System.Convert.ToString(this.Eval("DoctorName"), global::System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control165(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                ")));
            Anthem.Label __ctrl1 = this.__BuildControl__control166();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                
                ")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control167(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control164() {
            System.Web.UI.WebControls.TemplateField __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control165), null);
            __ctrl.SortExpression = "DoctorName";
            this.__BuildControl__control167(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control170() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblStructName";
            __ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control170);
            return __ctrl;
        }
        
        public void __DataBinding__control170(object sender, System.EventArgs e) {
            Anthem.Label target;
            global::System.Web.UI.IDataItemContainer container;
            target = ((Anthem.Label)(sender));
            container = ((global::System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Text = global::System.Convert.ToString(this.Eval("StructName"), global::System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control169(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                ")));
            Anthem.Label __ctrl1 = this.__BuildControl__control170();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                
                ")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control171(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(324D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control168() {
            System.Web.UI.WebControls.TemplateField __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control169), null);
            __ctrl.SortExpression = "StructName";
            this.__BuildControl__control171(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control174() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblGeographicalSectorLabel";
            __ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control174);
            return __ctrl;
        }
        
        public void __DataBinding__control174(object sender, System.EventArgs e) {
            Anthem.Label target;
            global::System.Web.UI.IDataItemContainer container;
            target = ((Anthem.Label)(sender));
            container = ((global::System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Text = global::System.Convert.ToString(this.Eval("GeographicalSectorLabel"), global::System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control173(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                ")));
            Anthem.Label __ctrl1 = this.__BuildControl__control174();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                
                ")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control175(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control172() {
            System.Web.UI.WebControls.TemplateField __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control173), null);
            __ctrl.SortExpression = "GeographicalSectorLabel";
            this.__BuildControl__control175(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control178() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblEducatorName";
            __ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control178);
            return __ctrl;
        }
        
        public void __DataBinding__control178(object sender, System.EventArgs e) {
            Anthem.Label target;
            global::System.Web.UI.IDataItemContainer container;
            target = ((Anthem.Label)(sender));
            container = ((global::System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Text = global::System.Convert.ToString(this.Eval("EducatorName"), global::System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control177(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                ")));
            Anthem.Label __ctrl1 = this.__BuildControl__control178();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                
                ")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control179(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control176() {
            System.Web.UI.WebControls.TemplateField __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control177), null);
            __ctrl.SortExpression = "EducatorName";
            this.__BuildControl__control179(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Label __BuildControl__control182() {
            Anthem.Label __ctrl;
            __ctrl = new Anthem.Label();
            __ctrl.TemplateControl = this;
            __ctrl.SkinID = "LblStandard";
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "LblCoordinatorName";
            __ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control182);
            return __ctrl;
        }
        
        public void __DataBinding__control182(object sender, System.EventArgs e) {
            Anthem.Label target;
            global::System.Web.UI.IDataItemContainer container;
            target = ((Anthem.Label)(sender));
            container = ((global::System.Web.UI.IDataItemContainer)(target.BindingContainer));
            target.Text = global::System.Convert.ToString(this.Eval("CoordinatorName"), global::System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control181(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                ")));
            Anthem.Label __ctrl1 = this.__BuildControl__control182();
            __parser.AddParsedSubObject(__ctrl1);
            __parser.AddParsedSubObject((new System.Web.UI.LiteralControl(@"
                
                ")));
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control183(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(150D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.TemplateField __BuildControl__control180() {
            System.Web.UI.WebControls.TemplateField __ctrl = new System.Web.UI.WebControls.TemplateField();
            __ctrl.ItemTemplate = new System.Web.UI.CompiledBindableTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control181), null);
            __ctrl.SortExpression = "CoordinatorName";
            this.__BuildControl__control183(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control185(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control184() {
            System.Web.UI.WebControls.BoundField __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "BeginDateLabel";
            __ctrl.SortExpression = "BeginDate";
            __ctrl.HeaderText = "Date";
            this.__BuildControl__control185(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control187(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.Width = new System.Web.UI.WebControls.Unit(120D, System.Web.UI.WebControls.UnitType.Pixel);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control186() {
            System.Web.UI.WebControls.BoundField __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "EndDateLabel";
            __ctrl.SortExpression = "EndDate";
            __ctrl.HeaderText = "Date";
            this.__BuildControl__control187(__ctrl.ItemStyle);
            return __ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control159(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            System.Web.UI.WebControls.TemplateField __field1 = this.__BuildControl__control160();
            __ctrl.Add(__field1);
            System.Web.UI.WebControls.TemplateField __field2 = this.__BuildControl__control164();
            __ctrl.Add(__field2);
            System.Web.UI.WebControls.TemplateField __field3 = this.__BuildControl__control168();
            __ctrl.Add(__field3);
            System.Web.UI.WebControls.TemplateField __field4 = this.__BuildControl__control172();
            __ctrl.Add(__field4);
            System.Web.UI.WebControls.TemplateField __field5 = this.__BuildControl__control176();
            __ctrl.Add(__field5);
            System.Web.UI.WebControls.TemplateField __field6 = this.__BuildControl__control180();
            __ctrl.Add(__field6);
            System.Web.UI.WebControls.BoundField __field7 = this.__BuildControl__control184();
            __ctrl.Add(__field7);
            System.Web.UI.WebControls.BoundField __field8 = this.__BuildControl__control186();
            __ctrl.Add(__field8);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control188(System.Web.UI.WebControls.TableItemStyle __ctrl) {
            __ctrl.CssClass = "ms-formlabel FixedHeader";
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
        }
        #endregion
    }
}
