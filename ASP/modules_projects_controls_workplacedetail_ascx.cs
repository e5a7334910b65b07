/*
 * Builds the fixed control tree of the work place detail user control and links each control to
 * the inherited code-behind. FrameworkInitialize starts the build, which creates one outer panel
 * holding three panels in order. The first is a menu panel with a title label and a menu whose
 * clicks go to the inherited MnuDetail_MenuItemClick. The second is a detail panel with a label
 * and a data list, and the third, PnlDep, holds one more label. Each builder stores its control in
 * an inherited field before the parent adds it, and the list's item template lays out label and
 * value pairs whose values are read from each bound item during data binding.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;
    /// <summary>
    /// Control class for WorkPlaceDetail.ascx, in the form of the other compiled controls: the compiled
    /// WorkPlaces page names this type. No markup was shipped for it; it builds the controls its code-behind declares and reads, the detail lines bound to the work place.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_workplacedetail_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_WorkPlaceDetail {
        /// <summary>
        /// Controls of the lstData item template. Each odd-numbered field holds a Label with a
        /// fixed ID, and the next even field holds the literal that shows the matching bound value.
        /// Every item built from the template reassigns these fields, so after binding they point
        /// only at the controls of the most recently created item. They stay null until the list
        /// builds its first item.
        /// </summary>
        private global::System.Web.UI.WebControls.Label _bctrl_25;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_26;
        private global::System.Web.UI.WebControls.Label _bctrl_27;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_28;
        private global::System.Web.UI.WebControls.Label _bctrl_29;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_30;
        private global::System.Web.UI.WebControls.Label _bctrl_31;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_32;
        private global::System.Web.UI.WebControls.Label _bctrl_33;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_34;
        private global::System.Web.UI.WebControls.Label _bctrl_35;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_36;
        private global::System.Web.UI.WebControls.Label _bctrl_37;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_38;
        private global::System.Web.UI.WebControls.Label _bctrl_39;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_40;
        private global::System.Web.UI.WebControls.Label _bctrl_41;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_42;
        private global::System.Web.UI.WebControls.Label _bctrl_43;
        private global::System.Web.UI.DataBoundLiteralControl _bctrl_44;
        /// <summary>
        /// Only records the app-relative path of the .ascx this type stands for; the control tree
        /// itself is built later, in FrameworkInitialize.
        /// </summary>
        public modules_projects_controls_workplacedetail_ascx() {
            // ASP.NET uses this path for the control's template source directory, so URLs and
            // paths resolved relative to the control are taken from ~/Modules/Projects/Controls/.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/WorkPlaceDetail.ascx";
        }
        /// <summary>
        /// Root of the build. The argument is this control itself, passed in by
        /// FrameworkInitialize, and the cast to IParserAccessor lets AddParsedSubObject append
        /// children in the same way parsed markup would.
        /// </summary>
        private void @__BuildControlTree(modules_projects_controls_workplacedetail_ascx @__ctrl) {
            // The builder's return value is ignored, and the next line reads the panel from the
            // inherited PnlGlobalDetail field that the builder sets. This call must therefore come
            // first, or that field would still be unset when it is added.
            this.@__BuildControlPnlGlobalDetail();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.PnlGlobalDetail);
            // A newline literal after the outer panel is the control's only other child, so
            // nothing is rendered outside PnlGlobalDetail apart from this whitespace.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
        }
        /// <summary>
        /// Creates the outer panel and fills it with PnlMenu, PnlDetail and PnlDep, separated by
        /// whitespace literals. The order of the AddParsedSubObject calls is the order in which the
        /// panels render.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlGlobalDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            // The panel is stored in its inherited field before any child is built, which lets the
            // root builder and the code-behind reach it by name.
            this.PnlGlobalDetail = @__ctrl;
            // No SkinID is set, so only the default skin for this panel type in the page's style
            // sheet theme is applied; with no such theme nothing changes.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlGlobalDetail";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Whitespace literals keep the layout text between children; browsers collapse them,
            // so they do not affect the visible layout.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            this.@__BuildControlPnlMenu();
            @__parser.AddParsedSubObject(this.PnlMenu);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            this.@__BuildControlPnlDetail();
            @__parser.AddParsedSubObject(this.PnlDetail);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            this.@__BuildControlPnlDep();
            @__parser.AddParsedSubObject(this.PnlDep);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n"));
            return @__ctrl;
        }
        /// <summary>
        /// Menu panel: the title label comes first and the detail menu second, and both are reached
        /// through fields that their builders set before they are added here.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            // SkinID has to be set before ApplyStyleSheetSkin, because that call looks up the skin
            // named PnlMenu in the style sheet theme. A SkinID set after the call would not be
            // used by it.
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            this.@__BuildControlLblTitle();
            @__parser.AddParsedSubObject(this.LblTitle);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            this.@__BuildControlMnuDetail();
            @__parser.AddParsedSubObject(this.MnuDetail);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            return @__ctrl;
        }
        /// <summary>
        /// Title label of the menu panel. No Text is assigned in this builder.
        /// </summary>
        private global::Anthem.Label @__BuildControlLblTitle() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblTitle = @__ctrl;
            // Set before ApplyStyleSheetSkin so the LblStandard skin, rather than the default
            // label skin, is the one applied.
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblTitle";
            return @__ctrl;
        }
        /// <summary>
        /// Creates the detail menu; this builder adds no menu items to it.
        /// </summary>
        private global::skmMenu.Menu @__BuildControlMnuDetail() {
            global::skmMenu.Menu @__ctrl;
            @__ctrl = new global::skmMenu.Menu();
            this.MnuDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "MnuDetail";
            // Clicks on menu items go to the inherited MnuDetail_MenuItemClick. The menu is stored
            // in MnuDetail before the handler is attached, so the handler can reach it through
            // that field.
            @__ctrl.MenuItemClick += new skmMenu.MenuItemClickedEventHandler(this.MnuDetail_MenuItemClick);
            return @__ctrl;
        }
        /// <summary>
        /// Detail panel: LblDetail comes first, followed by PnlView, which wraps the data list.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlDetail() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlDetail = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDetail";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            this.@__BuildControlLblDetail();
            @__parser.AddParsedSubObject(this.LblDetail);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            this.@__BuildControlPnlView();
            @__parser.AddParsedSubObject(this.PnlView);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            return @__ctrl;
        }
        /// <summary>
        /// Detail label, skinned LblStandard like the title because its SkinID is set before
        /// ApplyStyleSheetSkin.
        /// </summary>
        private global::Anthem.Label @__BuildControlLblDetail() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDetail = @__ctrl;
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDetail";
            return @__ctrl;
        }
        /// <summary>
        /// Wraps lstData alone, with whitespace literals before and after it.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlView() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlView = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlView";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n            "));
            this.@__BuildControllstData();
            @__parser.AddParsedSubObject(this.lstData);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            return @__ctrl;
        }
        /// <summary>
        /// Item template of lstData. The DataList calls this once for each item it creates from the
        /// template, passing that item as the container, and the method appends eight label and
        /// value pairs to it. Most pairs end with a br tag. The CreatedBy pair is followed only by
        /// whitespace, so it shares a line with the CreatedDate pair, and the ModifiedBy pair
        /// likewise shares the last line with ModifiedDate. That gives seven visual lines per item.
        /// </summary>
        private void @__BuildControl__bctrl_24(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                    "));
            this.@__BuildControl__bctrl_25();
            // The label is read from its field right after its builder sets it. Because every item
            // repeats this, the field ends up holding the last item's label.
            @__parser.AddParsedSubObject(this._bctrl_25);
            this.@__BuildControl__bctrl_26();
            @__parser.AddParsedSubObject(this._bctrl_26);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_27();
            @__parser.AddParsedSubObject(this._bctrl_27);
            this.@__BuildControl__bctrl_28();
            @__parser.AddParsedSubObject(this._bctrl_28);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_29();
            @__parser.AddParsedSubObject(this._bctrl_29);
            this.@__BuildControl__bctrl_30();
            @__parser.AddParsedSubObject(this._bctrl_30);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_31();
            @__parser.AddParsedSubObject(this._bctrl_31);
            this.@__BuildControl__bctrl_32();
            @__parser.AddParsedSubObject(this._bctrl_32);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_33();
            @__parser.AddParsedSubObject(this._bctrl_33);
            this.@__BuildControl__bctrl_34();
            @__parser.AddParsedSubObject(this._bctrl_34);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_35();
            @__parser.AddParsedSubObject(this._bctrl_35);
            this.@__BuildControl__bctrl_36();
            @__parser.AddParsedSubObject(this._bctrl_36);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_37();
            @__parser.AddParsedSubObject(this._bctrl_37);
            this.@__BuildControl__bctrl_38();
            @__parser.AddParsedSubObject(this._bctrl_38);
            // Only whitespace and no br follow the CreatedBy value. The browser collapses this to
            // a single space, so one line shows the CreatedBy label and value, then the
            // CreatedDate label and value.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                    "));
            this.@__BuildControl__bctrl_39();
            @__parser.AddParsedSubObject(this._bctrl_39);
            this.@__BuildControl__bctrl_40();
            @__parser.AddParsedSubObject(this._bctrl_40);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("<br />\n                    "));
            this.@__BuildControl__bctrl_41();
            @__parser.AddParsedSubObject(this._bctrl_41);
            this.@__BuildControl__bctrl_42();
            @__parser.AddParsedSubObject(this._bctrl_42);
            // As at the CreatedBy pair, only whitespace separates ModifiedBy from ModifiedDate, so
            // both pairs render on the item's last line.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                    "));
            this.@__BuildControl__bctrl_43();
            @__parser.AddParsedSubObject(this._bctrl_43);
            this.@__BuildControl__bctrl_44();
            @__parser.AddParsedSubObject(this._bctrl_44);
            // The last pair gets no br, so any break between two items comes from the DataList's
            // own layout and not from the template.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n                "));
        }
        /// <summary>
        /// Builds a Label with the fixed ID LblInterveningName. No Text is assigned here. The same
        /// ID can be repeated in every item because DataListItem is a naming container, so the ID
        /// only has to be unique within one item.
        /// </summary>
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_25() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_25 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblInterveningName";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_26() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            // The constructor arguments mean zero static text parts and one data-bound part, so
            // index 0 in SetDataBoundString addresses that single bound slot.
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_26 = @__ctrl;
            // The value is filled only when DataBinding fires, that is, when the list or an
            // ancestor is data-bound. Until then the literal renders nothing.
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_26);
            return @__ctrl;
        }
        /// <summary>
        /// Every __DataBind handler here follows the same steps. The sender is the literal, its
        /// BindingContainer is the DataListItem that holds it, and DataBinder.Eval reads the named
        /// property of that item's DataItem by reflection. Convert.ToString turns a null value into
        /// an empty string and any other value into its default string form.
        /// </summary>
        public void @__DataBind__bctrl_26(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            // The cast succeeds because this literal is only placed by the lstData item template.
            // Under any other binding container it would throw InvalidCastException here.
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // If the bound item has no InterveningName property, DataBinder.Eval throws during
            // binding. Every item bound to lstData must therefore expose all ten property names
            // read by these handlers.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "InterveningName") ));
        }
        /// <summary>
        /// Builds the label with ID LblCorporateName, which is followed by the CorporateName value
        /// on the second line of each item.
        /// </summary>
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_27() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_27 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCorporateName";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_28() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_28 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_28);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_28(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "CorporateName") ));
        }
        /// <summary>
        /// Builds the label with ID LblStructType for the third line of each item.
        /// </summary>
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_29() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_29 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblStructType";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_30() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_30 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_30);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_30(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // The property read is StructTypeLabel, while the label's ID is LblStructType. The two
            // names are separate strings, so renaming one does not change the other.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "StructTypeLabel") ));
        }
        /// <summary>
        /// Builds the label with ID LblGeographicalSector for the fourth line of each item.
        /// </summary>
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_31() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_31 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblGeographicalSector";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_32() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_32 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_32);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_32(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // Reads GeographicalSectorLabel, a name that differs from the LblGeographicalSector
            // label ID in the same way as the struct type pair.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "GeographicalSectorLabel") ));
        }
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_33() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_33 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblAddress";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_34() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_34 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_34);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_34(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // Reads AddressComplete as one string, so the address appears as a single value on the
            // fifth line, followed by a br.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "AddressComplete") ));
        }
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_35() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_35 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblPhone";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_36() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_36 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_36);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_36(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // Reads Phone for the sixth line; a null phone value renders as an empty string after
            // the label.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "Phone") ));
        }
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_37() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_37 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedBy";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_38() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_38 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_38);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_38(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // CreatedBy is the first pair of the shared seventh line, with no br before the
            // CreatedDate pair.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "CreatedBy") ));
        }
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_39() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_39 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblCreatedDate";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_40() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_40 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_40);
            return @__ctrl;
        }
        /// <summary>
        /// Same handler steps as the others; only the property name CreatedDate differs.
        /// </summary>
        public void @__DataBind__bctrl_40(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // No format string is used. If CreatedDate is a DateTime, Convert.ToString gives the
            // current culture's general format, so both date and time are shown, for example a
            // date followed by a time of day.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "CreatedDate") ));
        }
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_41() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_41 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedBy";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_42() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_42 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_42);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_42(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // ModifiedBy opens the last line of each item and is followed by the ModifiedDate pair
            // without a br.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "ModifiedBy") ));
        }
        private global::System.Web.UI.WebControls.Label @__BuildControl__bctrl_43() {
            global::System.Web.UI.WebControls.Label @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.Label();
            this._bctrl_43 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblModifiedDate";
            return @__ctrl;
        }
        private global::System.Web.UI.DataBoundLiteralControl @__BuildControl__bctrl_44() {
            global::System.Web.UI.DataBoundLiteralControl @__ctrl;
            @__ctrl = new global::System.Web.UI.DataBoundLiteralControl(0, 1);
            this._bctrl_44 = @__ctrl;
            @__ctrl.DataBinding += new System.EventHandler(this.@__DataBind__bctrl_44);
            return @__ctrl;
        }
        public void @__DataBind__bctrl_44(object sender, System.EventArgs e) {
            System.Web.UI.WebControls.DataListItem Container;
            System.Web.UI.DataBoundLiteralControl target;
            target = ((System.Web.UI.DataBoundLiteralControl)(sender));
            Container = ((System.Web.UI.WebControls.DataListItem)(target.BindingContainer));
            // Formatted in the same way as CreatedDate, through Convert.ToString with the current
            // culture and no format string.
            target.SetDataBoundString(0, System.Convert.ToString( DataBinder.Eval(Container.DataItem, "ModifiedDate") ));
        }
        /// <summary>
        /// Creates the data list and installs its item template. The template runs only when the
        /// list creates items, which happens when the list is data-bound or rebuilt from view
        /// state, so building the list here adds no rows.
        /// </summary>
        private global::Anthem.DataList @__BuildControllstData() {
            global::Anthem.DataList @__ctrl;
            @__ctrl = new global::Anthem.DataList();
            this.lstData = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            // CompiledTemplateBuilder wraps __BuildControl__bctrl_24, so each call to
            // InstantiateIn passes the new DataListItem to that method as its container.
            @__ctrl.ItemTemplate = new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControl__bctrl_24));
            @__ctrl.ID = "lstData";
            return @__ctrl;
        }
        /// <summary>
        /// Third child of the outer panel; it holds LblDep between whitespace literals.
        /// </summary>
        private global::Anthem.Panel @__BuildControlPnlDep() {
            global::Anthem.Panel @__ctrl;
            @__ctrl = new global::Anthem.Panel();
            this.PnlDep = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlDep";
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n        "));
            this.@__BuildControlLblDep();
            @__parser.AddParsedSubObject(this.LblDep);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\n    "));
            return @__ctrl;
        }
        private global::Anthem.Label @__BuildControlLblDep() {
            global::Anthem.Label @__ctrl;
            @__ctrl = new global::Anthem.Label();
            this.LblDep = @__ctrl;
            // LblDep gets no SkinID, unlike LblTitle and LblDetail, so it receives the default
            // label skin instead of LblStandard.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "LblDep";
            return @__ctrl;
        }
        /// <summary>
        /// base.FrameworkInitialize runs first, and then the whole tree is built once. This sets
        /// every inherited control field before the code-behind's later lifecycle handlers run.
        /// </summary>
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
