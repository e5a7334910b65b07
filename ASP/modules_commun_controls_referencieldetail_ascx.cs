/*
 * Builds the control tree of a user control that shows the details of a referential record. An
 * outer panel holds three panels: a header strip with a title label and a menu, a detail panel
 * with a label and a data list, and a hidden panel with one label. FrameworkInitialize points the
 * control at a shared string resource and then starts the build chain, which descends from the
 * outer panel and appends markup and controls to each parent in render order. As each named
 * control is created, it is stored in a field inherited from the base class. The data-binding
 * handlers fill the value labels from each list item's data object.
 */
namespace ASP {
    
    
    /// <summary>
    /// Subclass of the code-behind type. It adds no fields of its own for controls, and assigns the
    /// inherited ones (LblTitle, MnuDetail, PnlMenu and so on) as it builds them, so base-class
    /// code can reach them after FrameworkInitialize.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_commun_controls_referencieldetail_ascx : Modules.Commun.Controls.Modules_Commun_Controls_ReferencielDetail {
        
        /// <summary>
        /// Guards the static resource read. Only a constructor that finds it false calls
        /// ReadStringResource. It is not locked, so two instances built at the same moment may both
        /// read, and the second assignment replaces the first.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Holds the object returned by ReadStringResource, shared by all instances.
        /// FrameworkInitialize passes it to SetStringResourcePointer, and the resource-based
        /// literal in the detail panel depends on that pointer being set.
        /// </summary>
        private static object @__stringResource;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_commun_controls_referencieldetail_ascx() {
            // Gives the control its own location so that relative URLs inside it resolve against
            // the .ascx folder rather than the hosting page's folder.
            this.AppRelativeVirtualPath = "~/Modules/Commun/Controls/ReferencielDetail.ascx";
            // The constructor runs before FrameworkInitialize, so the static resource is already
            // filled when it is handed to SetStringResourcePointer.
            if ((global::ASP.modules_commun_controls_referencieldetail_ascx.@__initialized == false)) {
                global::ASP.modules_commun_controls_referencieldetail_ascx.@__stringResource = this.@ReadStringResource();
                global::ASP.modules_commun_controls_referencieldetail_ascx.@__initialized = true;
            }
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblTitle() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            // Starts empty; nothing shown here sets the title afterwards.
            @__ctrl.Text = "";
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::skmMenu.Menu @__BuildControlMnuDetail() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MnuDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuDetail";
            // Routes item clicks to MnuDetail_MenuItemClick on the base class. Without this
            // subscription, clicks would raise no handler here.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuDetail_MenuItemClick);
            return @__ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(25D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173D, System.Web.UI.WebControls.UnitType.Pixel);
            // AddParsedSubObject appends children in call order. The render order is therefore:
            // opening table markup, title label, the cell boundary, the menu, and the closing
            // markup. Reordering these calls would break the table.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n   " +
                        "         <td style=\"width: 163px; height: 25px\" align=\"right\">\r\n           " +
                        " "));
            global::Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblTitle();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n            <td style=\"width: 20px; height: 25px\" align" +
                        "=\"right\">\r\n                "));
            global::skmMenu.Menu @__ctrl2;
            @__ctrl2 = this.@__BuildControlMnuDetail();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDetail() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control3() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblKeyWord";
            @__ctrl.Text = "Code";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control4() {
            // Value label for the KeyWord column. It has no text of its own. Its text comes only
            // from the DataBinding handler wired below, which runs when the list binds.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataKeyWord";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control4);
            return @__ctrl;
        }
        
        /// <summary>
        /// Fills the label when it binds. BindingContainer must be a DataListItem, otherwise the
        /// cast throws InvalidCastException. DataBinder.Eval walks "DataItem.KeyWord" by reflection
        /// on the item's data object. Convert.ToString turns a null value into an empty string and
        /// formats other values with the current culture, so 1.5 shows as "1,5" under a French
        /// culture.
        /// </summary>
        public void @__DataBinding__control4(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.KeyWord"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control5() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCode";
            @__ctrl.Text = "Code";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control6() {
            // Value label for the Code column. It is bound through its own handler, like the other
            // value labels.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCode";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control6);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same lookup as the KeyWord handler, reading DataItem.Code. If the data object has no
        /// Code property, Eval throws when the list binds.
        /// </summary>
        public void @__DataBinding__control6(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Code"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control7() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblLabel";
            @__ctrl.Text = "Label";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control8() {
            // Value label for the Label column, filled through the handler wired below.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataLabel";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control8);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads DataItem.Label from the current list item and writes its culture-formatted string,
        /// or an empty string if it is null.
        /// </summary>
        public void @__DataBinding__control8(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Label"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control9() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedBy";
            @__ctrl.Text = "CreatedBy";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control10() {
            // Value label for the CreatedBy column.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedBy";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control10);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads DataItem.CreatedBy from the bound item and converts it with the current culture.
        /// </summary>
        public void @__DataBinding__control10(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.CreatedBy"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control11() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedDate";
            @__ctrl.Text = "CreatedDate";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control12() {
            // Value label for the CreatedDate column.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedDate";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control12);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads DataItem.CreatedDate. A DateTime value is converted with CurrentCulture, so the
        /// text follows that culture's default date and time patterns rather than a fixed format.
        /// </summary>
        public void @__DataBinding__control12(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.CreatedDate"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control13() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedBy";
            @__ctrl.Text = "ModifiedBy";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control14() {
            // Value label for the ModifiedBy column.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedBy";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control14);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads DataItem.ModifiedBy from the bound item, converted with the current culture.
        /// </summary>
        public void @__DataBinding__control14(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ModifiedBy"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control15() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedDate";
            @__ctrl.Text = "ModifiedDate";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControl__control16() {
            // Value label for the ModifiedDate column.
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedDate";
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBinding__control16);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads DataItem.ModifiedDate and formats it with the current culture, the same way as the
        /// CreatedDate handler.
        /// </summary>
        public void @__DataBinding__control16(object sender, System.EventArgs e) {
            global::Anthem.Label Target;
            Target = ((global::Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container;
            Container = ((System.Web.UI.WebControls.DataListItem)(Target.BindingContainer));
            Target.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ModifiedDate"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.Label @__ctrl3;
            @__ctrl3 = this.@__BuildControl__control3();
            @__parser.AddParsedSubObject(@__ctrl3);
            global::Anthem.Label @__ctrl4;
            @__ctrl4 = this.@__BuildControl__control4();
            @__parser.AddParsedSubObject(@__ctrl4);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl5;
            @__ctrl5 = this.@__BuildControl__control5();
            @__parser.AddParsedSubObject(@__ctrl5);
            global::Anthem.Label @__ctrl6;
            @__ctrl6 = this.@__BuildControl__control6();
            @__parser.AddParsedSubObject(@__ctrl6);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl7;
            @__ctrl7 = this.@__BuildControl__control7();
            @__parser.AddParsedSubObject(@__ctrl7);
            global::Anthem.Label @__ctrl8;
            @__ctrl8 = this.@__BuildControl__control8();
            @__parser.AddParsedSubObject(@__ctrl8);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                     "));
            global::Anthem.Label @__ctrl9;
            @__ctrl9 = this.@__BuildControl__control9();
            @__parser.AddParsedSubObject(@__ctrl9);
            global::Anthem.Label @__ctrl10;
            @__ctrl10 = this.@__BuildControl__control10();
            @__parser.AddParsedSubObject(@__ctrl10);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl11;
            @__ctrl11 = this.@__BuildControl__control11();
            @__parser.AddParsedSubObject(@__ctrl11);
            global::Anthem.Label @__ctrl12;
            @__ctrl12 = this.@__BuildControl__control12();
            @__parser.AddParsedSubObject(@__ctrl12);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl13;
            @__ctrl13 = this.@__BuildControl__control13();
            @__parser.AddParsedSubObject(@__ctrl13);
            global::Anthem.Label @__ctrl14;
            @__ctrl14 = this.@__BuildControl__control14();
            @__parser.AddParsedSubObject(@__ctrl14);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
            global::Anthem.Label @__ctrl15;
            @__ctrl15 = this.@__BuildControl__control15();
            @__parser.AddParsedSubObject(@__ctrl15);
            global::Anthem.Label @__ctrl16;
            @__ctrl16 = this.@__BuildControl__control16();
            @__parser.AddParsedSubObject(@__ctrl16);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                    "));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.DataList @__BuildControllstData() {
            global::Anthem.DataList @__ctrl;
            @__ctrl = new global::Anthem.DataList();
            this.lstData = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__control2));
            // Makes Anthem re-render the list after a callback, so a rebind done during an Anthem
            // callback reaches the browser without a full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ID = "lstData";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(417D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Takes a span of markup from the shared string resource instead of an inline string.
            // This works only after FrameworkInitialize has set the resource pointer.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(320, 324, true));
            global::Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDetail();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            global::Anthem.DataList @__ctrl2;
            @__ctrl2 = this.@__BuildControllstData();
            @__parser.AddParsedSubObject(@__ctrl2);
            // Closes the cell, row and table opened by the resource-based markup above.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl(" \r\n                       </td>\r\n        </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildControlLblDep() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDep";
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlDep() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDep";
            // Starts hidden. The panel and its label are still built and kept in the tree, but
            // they render nothing until some code sets Visible to true.
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(417D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173D, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // The cell is 173 by 410 pixels and bottom-aligned, with a small fixed font, so short
            // label text sits at the bottom of the panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("   \r\n     <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n        <tr>\r\n   " +
                        "         <td style=\"width: 173px; height:410px;font-family:Verde"+
                        "na;font-size:9px\"  valign=\"bottom\">\r\n                    "));
            global::Anthem.Label @__ctrl1;
            @__ctrl1 = this.@__BuildControlLblDep();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n            </td>\r\n        </tr>\r\n     </table>\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlRefDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlRefDetail = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlRefDetail";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlMenu();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl2;
            @__ctrl2 = this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(@__ctrl2);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            global::Anthem.Panel @__ctrl3;
            @__ctrl3 = this.@__BuildControlPnlDep();
            @__parser.AddParsedSubObject(@__ctrl3);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.modules_commun_controls_referencieldetail_ascx @__ctrl) {
            global::Anthem.Panel @__ctrl1;
            @__ctrl1 = this.@__BuildControlPnlRefDetail();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_commun_controls_referencieldetail_ascx.@__stringResource, 0);
            this.@__BuildControlTree(this);
        }
    }
}
