/*
 * Builds the control tree for a medical-structure detail box. The box has a root panel that holds
 * a title-and-menu bar, a hidden detail panel with two data lists and a label, and a hidden
 * secondary panel with one label. FrameworkInitialize first points this control at a per-type
 * string resource and then calls __BuildControlTree, which works down through the __BuildControl
 * methods. Each of those methods creates one control, applies its theme skin, sets its properties
 * and appends its children in the order they render. The two DataList item templates run once per
 * row, and their data labels take their text from that row's data item when binding runs. Named
 * controls are stored in inherited fields so the base class can set captions, bind the lists and
 * show the hidden panels.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
namespace ASP {
    
    /// <summary>
    /// Every field this class assigns (LblTitle, MnuDetail, PnlMenu, lstDataAdress, LblDetail,
    /// lstData, PnlView, PnlDetail, LblDep, PnlDep, PnlGlobalDetail) and the
    /// MnuDetail_MenuItemClick handler must come from the base class, because none of them is
    /// declared here. This class only creates, styles and wires the controls.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_medicalstructdetail_ascx : Modules.Projects.Controls.Modules_Projects_Controls_MedicalStructDetail {
        
        /// <summary>
        /// Static, so one flag is shared by all instances of this type in the application domain.
        /// It becomes true only after the string resource has been read, and it is never reset.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Shared result of ReadStringResource. FrameworkInitialize passes it to
        /// SetStringResourcePointer, and the two CreateResourceBasedLiteralControl calls in the
        /// detail-panel builder later cut HTML blocks out of it by offset and length.
        /// </summary>
        private static object __stringResource;
        
        /// <summary>
        /// Sets the virtual path, then loads the shared string resource on the first construction
        /// only. The resource has to be in place before FrameworkInitialize runs later, because
        /// building the detail panel reads two literal blocks from it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public modules_projects_controls_medicalstructdetail_ascx() {
            // Relative URLs and paths resolved by this control use the folder of this app-relative
            // path.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/MedicalStructDetail.ascx";
            // The flag is set only after ReadStringResource returns. If the read throws, the flag
            // stays false and the next instance tries again instead of keeping a missing resource.
            if ((ASP.modules_projects_controls_medicalstructdetail_ascx.__initialized == false)) {
                ASP.modules_projects_controls_medicalstructdetail_ascx.__stringResource = this.ReadStringResource();
                ASP.modules_projects_controls_medicalstructdetail_ascx.__initialized = true;
            }
        }
        
        /// <summary>
        /// Builds the bar's title label and stores it in LblTitle so base-class code can set its
        /// text; the text starts empty. SkinID is assigned before ApplyStyleSheetSkin because the
        /// skin is looked up by that ID. The white colour and bold font are assigned after the
        /// skin, so they replace any colour or weight the LblStandard skin gives. Stylesheet-theme
        /// values act only as defaults for later property assignments.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControlLblTitle() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblTitle = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.Font.Bold = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the menu that sits beside the title and stores it in MnuDetail. With no SkinID,
        /// only a default menu skin from the stylesheet theme can apply. No items are added here,
        /// so the menu is empty until other code fills it.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private skmMenu.Menu __BuildControlMnuDetail() {
            skmMenu.Menu @__ctrl;
            @__ctrl = new skmMenu.Menu();
            this.MnuDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuDetail";
            // The click handler is attached while the tree is built, before any postback events
            // are raised, so a click posted back on a later request reaches
            // MnuDetail_MenuItemClick.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuDetail_MenuItemClick);
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the top bar panel, stores it in PnlMenu and fills it with a one-row table: the
        /// title label in the first cell and the menu in the second.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Panel __BuildControlPnlMenu() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            // The bar is fixed at 25 px tall and 173 px wide. That width matches the root, detail
            // and secondary panels, so the bar lines up with them; its contents are right-aligned.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(25, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173, System.Web.UI.WebControls.UnitType.Pixel);
            // Children are added through IParserAccessor.AddParsedSubObject, the path the page
            // parser uses for parsed content. The call order here is the render order: opening
            // markup, title label, middle markup, menu, closing markup.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 2 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n            <tr>\r\n     " +
                        "           <td align=\"right\" style=\"width: 163px; height: 15px\">\r\n                    "));
            
            #line 5 "MedicalStructDetail.ascx"
            // The title label is placed in the first cell, which is 163 px wide.
            Anthem.Label __ctrl1 = this.__BuildControlLblTitle();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl1);
            
            #line 5 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n                <td align=\"right\" style=\"width: 20px; he" +
                        "ight: 15px\">\r\n                    "));
            
            #line 7 "MedicalStructDetail.ascx"
            // The menu is placed in the second cell, which is 20 px wide and right-aligned.
            skmMenu.Menu __ctrl2 = this.__BuildControlMnuDetail();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line 7 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for the address, created anew for each row of lstDataAdress, so it is kept
        /// in no field. Its ID repeats in every row without clashing because each DataListItem is a
        /// naming container. TemplateControl is set to this user control so the label treats it as
        /// its owner even though it sits inside a list item. Its text starts empty and is not
        /// bound, so it shows nothing unless code finds it by ID within the item.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control3() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAddress";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Address value label for each row of lstDataAdress. Its text is never set here; it comes
        /// only from data binding, through __DataBinding__control4, which runs when the list or its
        /// item calls DataBind.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control4() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataAddress";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control4);
            return @__ctrl;
        }
        
        /// <summary>
        /// Gets the row from the sender's BindingContainer, reads "DataItem.AddressComplete" by
        /// reflection with DataBinder.Eval, and turns the result into text using the current
        /// culture. The cast throws InvalidCastException if the label is ever placed in a container
        /// that is not a DataListItem. Eval throws HttpException when the data item has no property
        /// with that name. Every other data-label handler below repeats these steps with a
        /// different property.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control4(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            // A null value becomes an empty string through Convert.ToString, so a row with no
            // address shows a blank line instead of failing. A string value passes through
            // unchanged.
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.AddressComplete"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the e-mail, one per row. Like the address caption, it starts empty and
        /// is not bound.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control5() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblEmail";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// E-mail value label, one per row. Its text comes from __DataBinding__control6 during
        /// binding.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control6() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataEmail";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control6);
            return @__ctrl;
        }
        
        /// <summary>
        /// Same steps as the address handler, but it reads the row item's Email property. A null
        /// e-mail renders as an empty string.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control6(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Email"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Item template body for lstDataAdress. It is called once per row with that row's
        /// container as __ctrl and appends four labels in order: address caption, address value,
        /// e-mail caption, e-mail value, each followed by a line break. Each row therefore renders
        /// four lines. Because the label builders run on every call, no two rows share a label
        /// instance.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private void __BuildControl__control2(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            
            #line 145 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                            "));
            
            #line 147 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl3 = this.__BuildControl__control3();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl3);
            
            #line 147 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            
            #line 149 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl4 = this.__BuildControl__control4();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl4);
            
            #line 149 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            
            #line 151 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl5 = this.__BuildControl__control5();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl5);
            
            #line 151 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
            
            #line 153 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl6 = this.__BuildControl__control6();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl6);
            
            #line 153 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                        "));
        }
        
        /// <summary>
        /// Builds the address list and stores it in lstDataAdress. The CompiledTemplateBuilder
        /// wraps __BuildControl__control2, so every time the list instantiates its item template,
        /// that method runs against the new item. Only ItemTemplate is set: no header, footer,
        /// separator or alternating template, so just item rows render. Rows are created only when
        /// the list binds or restores itself from view state.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.DataList __BuildControllstDataAdress() {
            Anthem.DataList @__ctrl;
            @__ctrl = new Anthem.DataList();
            this.lstDataAdress = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ItemTemplate = ((System.Web.UI.ITemplate)(new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control2))));
            // With AutoUpdateAfterCallBack on, Anthem sends the list's re-rendered output back
            // after each callback. Rebinding it during a callback updates the browser without a
            // full postback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ID = "lstDataAdress";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the free-standing detail label and stores it in LblDetail. It has no SkinID and
        /// empty text. It sits between the second resource-based block and the view panel inside
        /// PnlDetail.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControlLblDetail() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Caption label for the structure code, the first of ten caption/value pairs in each
        /// lstData row. It starts empty and is kept in no field, like every caption in that
        /// template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control8() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStructCode";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Structure-code value label. Its text comes from __DataBinding__control9 during binding.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control9() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataStructCode";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control9);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's StructCode property. A null value becomes an empty string; a
        /// numeric code is formatted with the current culture.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control9(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.StructCode"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the corporate name, second pair in the lstData row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control10() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCorporateName";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Corporate-name value label, filled by __DataBinding__control11.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control11() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCorporateName";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control11);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's CorporateName property and converts it to text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control11(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.CorporateName"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the structure type, third pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control12() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStructType";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Structure-type value label, filled by __DataBinding__control13.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control13() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataStructType";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control13);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads StructTypeLabel rather than a raw type value, so the row shows whatever text that
        /// property holds.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control13(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.StructTypeLabel"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the geographical sector, fourth pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control14() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblGeographicalSector";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Geographical-sector value label, filled by __DataBinding__control15.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control15() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataGeographicalSector";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control15);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's GeographicalSectorLabel property and converts it to text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control15(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.GeographicalSectorLabel"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the confidential information, fifth pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control16() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblConfidentInfo";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Confidential-information value label, filled by __DataBinding__control17.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control17() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataConfidentInfo";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control17);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's ConfidentialInformation property. Its ID LblDataConfidentInfo
        /// differs from the property name, so a search by ID must use the ID.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control17(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ConfidentialInformation"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the phone number, sixth pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control18() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPhone";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Phone value label, filled by __DataBinding__control19.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control19() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataPhone";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control19);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's Phone property. Text is converted as-is, with no phone-specific
        /// formatting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control19(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.Phone"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the creator, seventh pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control20() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedBy";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creator value label, filled by __DataBinding__control21.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control21() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedBy";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control21);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's CreatedBy property and converts it to text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control21(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.CreatedBy"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the creation date, eighth pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control22() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Creation-date value label, filled by __DataBinding__control23.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control23() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataCreatedDate";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control23);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's CreatedDate property. If that property is a DateTime,
        /// Convert.ToString with CurrentCulture formats it with the culture's general pattern. The
        /// same value therefore shows a different day/month order and separators under different
        /// request cultures.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control23(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.CreatedDate"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the last modifier, ninth pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control24() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedBy";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Modifier value label, filled by __DataBinding__control25.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control25() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedBy";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control25);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's ModifiedBy property and converts it to text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control25(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ModifiedBy"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Caption label for the modification date, the tenth and last pair in the row.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control26() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailTitle";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedDate";
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Modification-date value label, filled by __DataBinding__control27.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControl__control27() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            @__ctrl.TemplateControl = this;
            @__ctrl.SkinID = "LblDetailData";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDataModifiedDate";
            @__ctrl.DataBinding += new System.EventHandler(this.__DataBinding__control27);
            return @__ctrl;
        }
        
        /// <summary>
        /// Reads the row item's ModifiedDate property. It uses the same current-culture formatting
        /// as the creation date, so both dates in a row follow one culture.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        public void __DataBinding__control27(object sender, System.EventArgs e) {
            Anthem.Label @__ctrl = ((Anthem.Label)(sender));
            System.Web.UI.WebControls.DataListItem Container = ((System.Web.UI.WebControls.DataListItem)(@__ctrl.BindingContainer));
            @__ctrl.Text = System.Convert.ToString(System.Web.UI.DataBinder.Eval(Container, "DataItem.ModifiedDate"), System.Globalization.CultureInfo.CurrentCulture);
        }
        
        /// <summary>
        /// Item template body for lstData, run once per row with that row's container as __ctrl. It
        /// appends ten caption/value pairs: code, corporate name, type, sector, confidential
        /// information, phone, creator, creation date, modifier and modification date. Each caption
        /// is followed directly by its value with no literal between them, so the two render on one
        /// line, and a line break ends each pair. Each row therefore renders ten lines.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private void __BuildControl__control7(System.Web.UI.Control __ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            
            #line 179 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                                "));
            
            #line 182 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl8 = this.__BuildControl__control8();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl8);
            
            #line 184 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl9 = this.__BuildControl__control9();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl9);
            
            #line 184 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 187 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl10 = this.__BuildControl__control10();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl10);
            
            #line 189 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl11 = this.__BuildControl__control11();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl11);
            
            #line 189 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 192 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl12 = this.__BuildControl__control12();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl12);
            
            #line 194 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl13 = this.__BuildControl__control13();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl13);
            
            #line 194 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 197 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl14 = this.__BuildControl__control14();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl14);
            
            #line 199 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl15 = this.__BuildControl__control15();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl15);
            
            #line 199 "MedicalStructDetail.ascx"
            // This literal carries an extra blank line of whitespace before the
            // confidential-information pair. Browsers collapse it, so it renders the same as the
            // other separators.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                \r\n                                "));
            
            #line 203 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl16 = this.__BuildControl__control16();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl16);
            
            #line 205 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl17 = this.__BuildControl__control17();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl17);
            
            #line 205 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 208 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl18 = this.__BuildControl__control18();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl18);
            
            #line 210 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl19 = this.__BuildControl__control19();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl19);
            
            #line 210 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 213 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl20 = this.__BuildControl__control20();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl20);
            
            #line 215 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl21 = this.__BuildControl__control21();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl21);
            
            #line 215 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 218 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl22 = this.__BuildControl__control22();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl22);
            
            #line 220 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl23 = this.__BuildControl__control23();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl23);
            
            #line 220 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 223 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl24 = this.__BuildControl__control24();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl24);
            
            #line 225 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl25 = this.__BuildControl__control25();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl25);
            
            #line 225 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                                "));
            
            #line 228 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl26 = this.__BuildControl__control26();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl26);
            
            #line 230 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl27 = this.__BuildControl__control27();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl27);
            
            #line 230 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\r\n                            "));
        }
        
        /// <summary>
        /// Builds the main data list and stores it in lstData. Its item template runs
        /// __BuildControl__control7 for each row, and like the address list it has only an item
        /// template.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.DataList __BuildControllstData() {
            Anthem.DataList @__ctrl;
            @__ctrl = new Anthem.DataList();
            this.lstData = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ItemTemplate = ((System.Web.UI.ITemplate)(new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControl__control7))));
            // Anthem re-renders and returns the list after each callback, so rebinding lstData
            // during a callback refreshes all ten-line rows in place.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.ID = "lstData";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the 160 px panel that wraps only lstData and stores it in PnlView. Base-class
        /// code can toggle the list separately from the rest of the detail panel.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Panel __BuildControlPnlView() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlView = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlView";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(160, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 177 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                        "));
            
            #line 177 "MedicalStructDetail.ascx"
            Anthem.DataList __ctrl7 = this.__BuildControllstData();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl7);
            
            #line 177 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the detail panel and stores it in PnlDetail. Its content, in order, is: a
        /// resource block, the address list, a second resource block, LblDetail, PnlView and
        /// closing markup.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Panel __BuildControlPnlDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            // A hidden server control renders nothing, children included. None of the lists or
            // labels inside appear until code sets Visible to true, although they are still built
            // and keep their view state.
            @__ctrl.Visible = false;
            // The panel is 417 px tall and 173 px wide, the same footprint as PnlDep, so switching
            // between the two panels keeps the box the same size.
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(417, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 141 "MedicalStructDetail.ascx"
            // Takes 376 characters starting at offset 1578 of the resource set in
            // FrameworkInitialize; true marks the block as ASCII-only. The next block starts at
            // 1954, which is 1578 + 376, so the two blocks sit back to back in the resource. The
            // offsets are tied to that resource's content.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(1578, 376, true));
            
            #line 147 "MedicalStructDetail.ascx"
            Anthem.DataList __ctrl2 = this.__BuildControllstDataAdress();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl2);
            
            #line 156 "MedicalStructDetail.ascx"
            // Takes 358 characters from offset 1954, ending at 2312. It renders between the
            // address list and LblDetail.
            @__parser.AddParsedSubObject(this.CreateResourceBasedLiteralControl(1954, 358, true));
            
            #line 158 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl28 = this.__BuildControlLblDetail();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl28);
            
            #line 158 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                    "));
            
            #line 159 "MedicalStructDetail.ascx"
            Anthem.Panel __ctrl29 = this.__BuildControlPnlView();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl29);
            
            #line 159 "MedicalStructDetail.ascx"
            // Closing cell, row and table markup ends the panel's content after the view panel.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the label for the secondary panel and stores it in LblDep. It has no SkinID and
        /// empty text.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Label __BuildControlLblDep() {
            Anthem.Label @__ctrl;
            @__ctrl = new Anthem.Label();
            this.LblDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDep";
            // Text assigned to LblDep during an Anthem callback reaches the browser because the
            // label re-renders after the callback.
            @__ctrl.AutoUpdateAfterCallBack = true;
            @__ctrl.Text = "";
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the secondary panel and stores it in PnlDep. It holds a one-cell table, 185 px
        /// wide and 417 px tall, with bottom-aligned 9 px Verdana text, containing LblDep.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Panel __BuildControlPnlDep() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDep";
            // Starts hidden like PnlDetail, so on first render only the menu bar of the root panel
            // is visible.
            @__ctrl.Visible = false;
            @__ctrl.Height = new System.Web.UI.WebControls.Unit(417, System.Web.UI.WebControls.UnitType.Pixel);
            @__ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left;
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173, System.Web.UI.WebControls.UnitType.Pixel);
            // ScrollBars.Auto lets the 417 by 173 px panel show scroll bars when its content is
            // larger, instead of growing.
            @__ctrl.ScrollBars = System.Web.UI.WebControls.ScrollBars.Auto;
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 240 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n        <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\">\r\n            <tr>\r\n     " +
                        "           <td style=\"width: 185px; height: 417px; font-family: Verdana; font-size: 9p" +
                        "x\" valign=\"bottom\">\r\n                    "));
            
            #line 243 "MedicalStructDetail.ascx"
            Anthem.Label __ctrl30 = this.__BuildControlLblDep();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl30);
            
            #line 244 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n                </td>\r\n            </tr>\r\n        </table>\r\n    "));
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the root panel and stores it in PnlGlobalDetail. It applies the PnlWebPartDetail
        /// skin at 173 px wide and appends the menu bar, the detail panel and the secondary panel
        /// in that order. That order fixes their vertical stacking on the page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private Anthem.Panel __BuildControlPnlGlobalDetail() {
            Anthem.Panel @__ctrl;
            @__ctrl = new Anthem.Panel();
            this.PnlGlobalDetail = @__ctrl;
            @__ctrl.SkinID = "PnlWebPartDetail";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlGlobalDetail";
            @__ctrl.Width = new System.Web.UI.WebControls.Unit(173, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 1 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line 3 "MedicalStructDetail.ascx"
            Anthem.Panel __ctrl31 = this.__BuildControlPnlMenu();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl31);
            
            #line 3 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line 139 "MedicalStructDetail.ascx"
            Anthem.Panel __ctrl32 = this.__BuildControlPnlDetail();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl32);
            
            #line 139 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            
            #line 238 "MedicalStructDetail.ascx"
            Anthem.Panel __ctrl33 = this.__BuildControlPnlDep();
            
            #line default
            #line hidden
            @__parser.AddParsedSubObject(__ctrl33);
            
            #line 238 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            
            #line default
            #line hidden
            return @__ctrl;
        }
        
        /// <summary>
        /// Adds the root panel as the first child of this control, followed by a trailing newline
        /// literal. __ctrl is the instance passed in by FrameworkInitialize, which is this same
        /// object.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        private void __BuildControlTree(modules_projects_controls_medicalstructdetail_ascx __ctrl) {
            
            #line 1 "MedicalStructDetail.ascx"
            Anthem.Panel __ctrl34 = this.__BuildControlPnlGlobalDetail();
            
            #line default
            #line hidden
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // The root panel is added only after its whole subtree is built, so when it joins this
            // control it already holds every nested panel, list and label.
            @__parser.AddParsedSubObject(__ctrl34);
            
            #line 279 "MedicalStructDetail.ascx"
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Runs the base initialization first, then gives the control the shared string resource at
        /// offset 0, then builds the tree. The pointer must be set before __BuildControlTree,
        /// because the detail-panel builder reads its two resource blocks during that call. With
        /// offset 0, the block offsets count from the start of the resource.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // __stringResource was filled in the constructor, which runs before this method, so it
            // is available here unless the first read failed.
            this.SetStringResourcePointer(ASP.modules_projects_controls_medicalstructdetail_ascx.__stringResource, 0);
            // Building the tree here, during framework initialization, means every field above is
            // assigned before the base class's Init and Load handlers use the controls.
            this.__BuildControlTree(this);
        }
    }
}
