/*
 * Builds the project-list user control's children when it is initialized and stores each named
 * control in the field its code-behind base declares. FrameworkInitialize runs the base setup and
 * then __BuildControlTree, which adds three parts in render order: the menu bar, the filter row,
 * and a scrolling div around the grid. Small helpers make the image buttons, status labels and
 * filter boxes. Each helper sets SkinID before ApplyStyleSheetSkin so the right theme skin is
 * picked, and sets later properties over the skin. Literal HTML fragments open and close the table
 * cells around the controls, so the order of the calls is the layout.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Control class for ProjectList.ascx, in the form of the other compiled controls: Projects.aspx
    /// names this type, and no markup for it was shipped. It builds the controls its code-behind
    /// declares: the menu and paging bar, the filter boxes and the project grid (edit, delete and
    /// close buttons, then the nine data columns the code-behind names by index).
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_projectlist_ascx : global::Modules.Projects.Controls.Modules_Projects_Controls_ProjectList {

        /// <summary>
        /// This path is the base for the control's relative URLs and "~" paths, which resolve from
        /// ~/Modules/Projects/Controls/.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_projectlist_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/ProjectList.ascx";
        }

        /// <summary>
        /// Shared by the menu bar, the nine filter buttons and the per-row grid buttons. The skin
        /// is looked up by SkinID, so SkinID must be set before ApplyStyleSheetSkin. The button is
        /// returned without a parent, and the caller decides where it goes.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.ImageButton @__BuildImageButton(string id, string skinId, System.Web.UI.ImageClickEventHandler click) {
            global::Anthem.ImageButton @__ctrl = new global::Anthem.ImageButton();
            @__ctrl.SkinID = skinId;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Click += click;
            return @__ctrl;
        }

        /// <summary>
        /// Every status label gets the LblStandard skin. ForeColor is assigned after the skin is
        /// applied, so white overrides any colour the skin sets. AutoUpdateAfterCallBack makes
        /// Anthem re-render the label after each callback, so text changed during a callback
        /// reaches the browser.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Label @__BuildLabel(string id) {
            global::Anthem.Label @__ctrl = new global::Anthem.Label();
            @__ctrl.SkinID = "LblStandard";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ForeColor = System.Drawing.Color.White;
            @__ctrl.ID = id;
            @__ctrl.AutoUpdateAfterCallBack = true;
            return @__ctrl;
        }

        /// <summary>
        /// The widths passed in below are 60, 80 or 90 px.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.FilterTextBox @__BuildFilter(string id, int width) {
            global::AnthemExtensions.FilterTextBox @__ctrl = new global::AnthemExtensions.FilterTextBox();
            @__ctrl.SkinID = "TxtFilter";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = id;
            @__ctrl.Width = new Unit(width, UnitType.Pixel);
            return @__ctrl;
        }

        /// <summary>
        /// The 797 × 25 px bar is a three-cell table. The 250 px left cell holds the export and six
        /// paging buttons, the middle cell holds four labels, and the 20 px right cell holds the
        /// menu.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnlMenu() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnlMenu = @__ctrl;
            @__ctrl.SkinID = "PnlMenu";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnlMenu";
            @__ctrl.Width = new Unit(797, UnitType.Pixel);
            @__ctrl.Height = new Unit(25, UnitType.Pixel);
            // Children are appended in call order, and that order is the rendered order. The next
            // literal opens the table and first cell, and a later literal closes them, so moving a
            // control across a literal moves it to another cell or out of the table.
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 797px; height: 25px;\">\r\n    <tr>\r\n        <td style=\"height: 20px;width:250px\" valign=\"middle\">\r\n            "));
            // The assignment inside the call stores the new button in its field and adds that same
            // instance as a child.
            @__parser.AddParsedSubObject(this.ImgBtnExport = this.@__BuildImageButton("ImgBtnExport", "ImgBtnExport", new ImageClickEventHandler(this.ImgBtnExport_Click)));
            @__parser.AddParsedSubObject(this.ImgBtnDebut = this.@__BuildImageButton("ImgBtnDebut", "ImgBtnDebut", new ImageClickEventHandler(this.ImgBtnDebut_Click)));
            // Here, and for ImgBtnNextPage below, the skin name differs from the ID. The skin is
            // found by this exact string, including case and accent.
            @__parser.AddParsedSubObject(this.ImgBtnPrevPage = this.@__BuildImageButton("ImgBtnPrevPage", "ImgBtnPagePrés", new ImageClickEventHandler(this.ImgBtnPrevPage_Click)));
            @__parser.AddParsedSubObject(this.ImgBtnPrés = this.@__BuildImageButton("ImgBtnPrés", "ImgBtnPrés", new ImageClickEventHandler(this.ImgBtnPrés_Click)));
            @__parser.AddParsedSubObject(this.ImgBtnSuiv = this.@__BuildImageButton("ImgBtnSuiv", "ImgBtnSuiv", new ImageClickEventHandler(this.ImgBtnSuiv_Click)));
            @__parser.AddParsedSubObject(this.ImgBtnNextPage = this.@__BuildImageButton("ImgBtnNextPage", "ImgBtnPAgeSuiv", new ImageClickEventHandler(this.ImgBtnNextPage_Click)));
            @__parser.AddParsedSubObject(this.ImgBtnFin = this.@__BuildImageButton("ImgBtnFin", "ImgBtnFin", new ImageClickEventHandler(this.ImgBtnFin_Click)));
            @__parser.AddParsedSubObject(new LiteralControl("\r\n        </td>\r\n        <td valign=\"middle\">"));
            // The four labels share one cell and render back to back, with no markup between them.
            @__parser.AddParsedSubObject(this.LblStatus = this.@__BuildLabel("LblStatus"));
            @__parser.AddParsedSubObject(this.Label1 = this.@__BuildLabel("Label1"));
            @__parser.AddParsedSubObject(this.LblSeparator = this.@__BuildLabel("LblSeparator"));
            @__parser.AddParsedSubObject(this.LblNbrItem = this.@__BuildLabel("LblNbrItem"));
            @__parser.AddParsedSubObject(new LiteralControl("</td>\r\n        <td align=\"right\" style=\"width: 20px\">"));
            // The menu gets no SkinID, so ApplyStyleSheetSkin gives it the theme's default skin
            // for its type, if there is one. No items are added here, and item clicks raise
            // MProjects_MenuItemClick.
            global::skmMenu.Menu @__menu = new global::skmMenu.Menu();
            this.MProjects = @__menu;
            @__menu.ApplyStyleSheetSkin(this.Page);
            @__menu.ID = "MProjects";
            @__menu.MenuItemClick += new global::skmMenu.MenuItemClickedEventHandler(this.MProjects_MenuItemClick);
            @__parser.AddParsedSubObject(@__menu);
            @__parser.AddParsedSubObject(new LiteralControl("</td>\r\n    </tr>\r\n</table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// The filter row has a 66 px empty cell, then nine cells, each holding a filter box and
        /// its button. Their order is the grid's data-column order: project code, date, status,
        /// manager, frequency, project, product, capacity, proportioning type.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Anthem.Panel @__BuildControlPnllProjectFilter() {
            global::Anthem.Panel @__ctrl = new global::Anthem.Panel();
            this.PnllProjectFilter = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "PnllProjectFilter";
            @__ctrl.Width = new Unit(797, UnitType.Pixel);
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            // One delegate is shared by all nine filter buttons, so ImgBtnFilter1_Click runs
            // whichever is clicked. Only its sender tells them apart.
            ImageClickEventHandler @__filter = new ImageClickEventHandler(this.ImgBtnFilter1_Click);
            @__parser.AddParsedSubObject(new LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\"><tr><td style=\"width: 66px\"></td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterProjectCode = this.@__BuildFilter("TxtFilterProjectCode", 60));
            // From left to right, the button ID digits run 0, 2, 4, 3, 8, 1, 5, 6, 7, not in
            // order. Lookups by ID must use these exact names.
            @__parser.AddParsedSubObject(this.ImgBtnFilter0 = this.@__BuildImageButton("ImgBtnFilter0", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterCreatedDate = this.@__BuildFilter("TxtFilterCreatedDate", 60));
            @__parser.AddParsedSubObject(this.ImgBtnFilter2 = this.@__BuildImageButton("ImgBtnFilter2", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterStatusCode = this.@__BuildFilter("TxtFilterStatusCode", 60));
            @__parser.AddParsedSubObject(this.ImgBtnFilter4 = this.@__BuildImageButton("ImgBtnFilter4", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterManager = this.@__BuildFilter("TxtFilterManager", 80));
            @__parser.AddParsedSubObject(this.ImgBtnFilter3 = this.@__BuildImageButton("ImgBtnFilter3", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterFrequencyTiming = this.@__BuildFilter("TxtFilterFrequencyTiming", 60));
            @__parser.AddParsedSubObject(this.ImgBtnFilter8 = this.@__BuildImageButton("ImgBtnFilter8", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterProjectLabel = this.@__BuildFilter("TxtFilterProjectLabel", 90));
            @__parser.AddParsedSubObject(this.ImgBtnFilter1 = this.@__BuildImageButton("ImgBtnFilter1", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterProductLabel = this.@__BuildFilter("TxtFilterProductLabel", 80));
            @__parser.AddParsedSubObject(this.ImgBtnFilter5 = this.@__BuildImageButton("ImgBtnFilter5", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterUnitCapacityLabel = this.@__BuildFilter("TxtFilterUnitCapacityLabel", 60));
            @__parser.AddParsedSubObject(this.ImgBtnFilter6 = this.@__BuildImageButton("ImgBtnFilter6", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td><td>"));
            @__parser.AddParsedSubObject(this.TxtFilterProportioningTypeLabel = this.@__BuildFilter("TxtFilterProportioningTypeLabel", 60));
            @__parser.AddParsedSubObject(this.ImgBtnFilter7 = this.@__BuildImageButton("ImgBtnFilter7", "ImgBtnFilter", @__filter));
            @__parser.AddParsedSubObject(new LiteralControl("</td></tr></table>\r\n"));
            return @__ctrl;
        }

        /// <summary>
        /// Adds one row button, made by the shared helper, to the cell container the grid passes
        /// in.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildRowButton(Control @__ctrl, string id, string skinId, ImageClickEventHandler click) {
            global::Anthem.ImageButton @__button = this.@__BuildImageButton(id, skinId, click);
            // The button is created inside a row template rather than in this control's own tree,
            // so it is tied to this user control as its template control.
            @__button.TemplateControl = this;
            ((IParserAccessor)(@__ctrl)).AddParsedSubObject(@__button);
        }

        /// <summary>
        /// Template body for column 0. The grid calls it once per data row with that row's cell as
        /// container, so each row gets its own ImgBtnEdit, and no field holds them.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control2(Control @__ctrl) {
            this.@__BuildRowButton(@__ctrl, "ImgBtnEdit", "ImgBtnEdit", new ImageClickEventHandler(this.Row_Editing));
        }

        /// <summary>
        /// Column 1: a delete button in every row, raising Row_Deleting.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control3(Control @__ctrl) {
            this.@__BuildRowButton(@__ctrl, "ImgBtnDelete", "ImgBtnDelete", new ImageClickEventHandler(this.Row_Deleting));
        }

        /// <summary>
        /// Column 2: a close button in every row, raising Row_Closing.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControl__control4(Control @__ctrl) {
            this.@__BuildRowButton(@__ctrl, "ImgBtnClosed", "ImgBtnClosed", new ImageClickEventHandler(this.Row_Closing));
        }

        /// <summary>
        /// Paging is on but its pager row is hidden, so the paging image buttons in the menu bar
        /// are the only page controls this tree builds.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::AnthemExtensions.GridView @__BuildControlGVProjects() {
            global::AnthemExtensions.GridView @__ctrl = new global::AnthemExtensions.GridView();
            this.GVProjects = @__ctrl;
            @__ctrl.SkinID = "GridView";
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "GVProjects";
            @__ctrl.AutoGenerateColumns = false;
            @__ctrl.AllowPaging = true;
            @__ctrl.AllowSorting = true;
            @__ctrl.PagerSettings.Visible = false;
            // Each row's DataKeys hold ProjectCode, ProductCode and StatusCode, so ProductCode and
            // StatusCode travel with the row although no column shows them. The bound data must
            // expose all three fields, or binding throws.
            @__ctrl.DataKeyNames = new string[] { "ProjectCode", "ProductCode", "StatusCode" };
            @__ctrl.Width = new Unit(797, UnitType.Pixel);
            @__ctrl.AutoUpdateAfterCallBack = true;
            // Select mode pairs with the SelectedIndexChanging handler wired below.
            @__ctrl.RowClickEvent = global::AnthemExtensions.RowClickEvent.Select;
            // Column indexes follow the add order: the three 15 px button templates are 0 to 2 and
            // the nine bound fields are 3 to 11. For example, ProjectCode is column 3 and
            // ProportioningTypeLabel is column 11. Inserting a column shifts every later index.
            BuildTemplateMethod[] @__buttons = new BuildTemplateMethod[] {
                new BuildTemplateMethod(this.@__BuildControl__control2),
                new BuildTemplateMethod(this.@__BuildControl__control3),
                new BuildTemplateMethod(this.@__BuildControl__control4) };
            foreach (BuildTemplateMethod @__build in @__buttons) {
                TemplateField @__field = new TemplateField();
                @__field.ItemTemplate = new CompiledTemplateBuilder(@__build);
                @__field.ItemStyle.Width = new Unit(15, UnitType.Pixel);
                @__ctrl.Columns.Add(@__field);
            }
            // These are parallel arrays: entry i of __fields is shown and entry i of __sorts is
            // the sort key. They differ only at index 1, where LaunchDateLabel is shown but
            // LaunchDate is sorted on.
            string[] @__fields = new string[] { "ProjectCode", "LaunchDateLabel", "StatusLabel", "ProjectManagerFullName",
                "TimingFrequencyLabel", "ProjectLabel", "ProductLabel", "UnitCapacityLabel", "ProportioningTypeLabel" };
            string[] @__sorts = new string[] { "ProjectCode", "LaunchDate", "StatusLabel", "ProjectManagerFullName",
                "TimingFrequencyLabel", "ProjectLabel", "ProductLabel", "UnitCapacityLabel", "ProportioningTypeLabel" };
            // The loop reads __sorts[i] for every index of __fields, so __sorts must be at least
            // as long.
            for (int @__i = 0; @__i < @__fields.Length; @__i++) {
                BoundField @__field = new BoundField();
                @__field.DataField = @__fields[@__i];
                @__field.SortExpression = @__sorts[@__i];
                // As built, the header shows the raw field name, e.g. "ProjectCode".
                @__field.HeaderText = @__fields[@__i];
                @__ctrl.Columns.Add(@__field);
            }
            // RowDataBound fires per bound row. Sorting carries the clicked column's sort
            // expression from __sorts.
            @__ctrl.RowDataBound += new GridViewRowEventHandler(this.GVProjects_RowDataBound);
            @__ctrl.Sorting += new GridViewSortEventHandler(this.GVProjects_Sorting);
            @__ctrl.SelectedIndexChanging += new GridViewSelectEventHandler(this.GVProjects_SelectedIndexChanging);
            return @__ctrl;
        }

        /// <summary>
        /// Only the grid sits in the 797 px overflow:auto div, so a wider grid scrolls inside it
        /// while the menu and filters stay in place.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(modules_projects_controls_projectlist_ascx @__ctrl) {
            IParserAccessor @__parser = ((IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(this.@__BuildControlPnlMenu());
            @__parser.AddParsedSubObject(this.@__BuildControlPnllProjectFilter());
            @__parser.AddParsedSubObject(new LiteralControl("\r\n<div style=\"width: 797px; overflow: auto\">\r\n"));
            @__parser.AddParsedSubObject(this.@__BuildControlGVProjects());
            @__parser.AddParsedSubObject(new LiteralControl("\r\n</div>\r\n"));
        }

        /// <summary>
        /// Base setup runs first, then the tree is built. Every field above stays null until this
        /// has run.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
