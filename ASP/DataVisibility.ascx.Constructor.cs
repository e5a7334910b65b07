/*
 * Completes the compiled DataVisibility control. The constructor records the control's virtual
 * path and loads the string resource once per type. The builders create a hidden quotas-patients
 * panel that holds a code-behind filter panel above the GVQuotasPatients grid, all inside a 974px
 * scrolling div. The grid takes four columns from code-behind factory methods and a fifth bound
 * field built here, and it sends its row-bound, sorting and selecting events to code-behind
 * handlers.
 */
namespace ASP {
    using System.Web.UI;
    using System.Web.UI.WebControls;

    /// <summary>
    /// Rest of the compiled DataVisibility.ascx, in the form of the other pieces: the constructor
    /// and the builders the control tree calls that no piece held (menu bar and quotas panel,
    /// whose inner controls the code-behind builds).
    /// </summary>
    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility {

        /// <summary>
        /// These static fields are shared by every instance of this class, so the resource is read
        /// only by the first constructor that finds __initialized false.
        /// </summary>
        private static bool __initialized;
        private static object __stringResource;

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_datavisibility_ascx() {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/DataVisibility.ascx";
            if ((modules_projects_controls_datavisibility_ascx.__initialized == false)) {
                // The resource is stored before the flag is set, so later instances skip the read
                // and reuse the stored value.
                modules_projects_controls_datavisibility_ascx.__stringResource = this.ReadStringResource();
                modules_projects_controls_datavisibility_ascx.__initialized = true;
            }
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlMenu() {
            // The menu panel is built entirely by the code-behind BuildPnlMenu, and this builder
            // only returns its result.
            return this.BuildPnlMenu();
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private System.Web.UI.WebControls.BoundField __BuildControl__control53() {
            System.Web.UI.WebControls.BoundField __ctrl;
            __ctrl = new System.Web.UI.WebControls.BoundField();
            __ctrl.DataField = "QuotasDateLabel";
            // The cell shows QuotasDateLabel but sorting uses QuotasDate, so rows order by that
            // field and not by the label's text.
            __ctrl.SortExpression = "QuotasDate";
            __ctrl.HeaderText = "QuotasDate";
            return __ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControl__control52(System.Web.UI.WebControls.DataControlFieldCollection __ctrl) {
            // Columns are added in display order: the four code-behind columns first, then the
            // QuotasDate field last.
            __ctrl.Add(this.CreateDoctorNameColumn());
            __ctrl.Add(this.CreateFormLabelColumn());
            __ctrl.Add(this.CreateOfferedQuantityColumn());
            __ctrl.Add(this.CreateCommentColumn());
            __ctrl.Add(this.__BuildControl__control53());
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private AnthemExtensions.GridView __BuildControlGVQuotasPatients() {
            AnthemExtensions.GridView __ctrl;
            __ctrl = new AnthemExtensions.GridView();
            this.GVQuotasPatients = __ctrl;
            // The skin is applied before the ID and the settings below, so those settings override
            // any value the skin gives.
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "GVQuotasPatients";
            __ctrl.AllowPaging = true;
            // Paging stays on while the built-in pager is hidden, so the grid shows one page and
            // any page change must set PageIndex elsewhere.
            __ctrl.PagerSettings.Visible = false;
            __ctrl.AllowSorting = true;
            __ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.AutoGenerateColumns = false;
            __ctrl.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
            __ctrl.AscImage = "";
            __ctrl.DescImage = "";
            __ctrl.HidePagerOnOnePage = false;
            __ctrl.TotalRecordString = "";
            __ctrl.UseCoolPager = false;
            // The header style is set before the columns are added.
            this.ApplyQuotasHeaderStyle(__ctrl.HeaderStyle);
            this.__BuildControl__control52(__ctrl.Columns);
            // The handlers are wired after the columns exist.
            __ctrl.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.GVQuotasPatients_RowDataBound);
            __ctrl.Sorting += new System.Web.UI.WebControls.GridViewSortEventHandler(this.GVQuotasPatients_Sorting);
            __ctrl.SelectedIndexChanging += new System.Web.UI.WebControls.GridViewSelectEventHandler(this.GVQuotasPatients_SelectedIndexChanging);
            return __ctrl;
        }

        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private Anthem.Panel __BuildControlPnlVisibilityQuotasPatients() {
            Anthem.Panel __ctrl;
            __ctrl = new Anthem.Panel();
            this.PnlVisibilityQuotasPatients = __ctrl;
            __ctrl.ApplyStyleSheetSkin(this.Page);
            __ctrl.ID = "PnlVisibilityQuotasPatients";
            // The panel starts hidden, and a hidden panel renders none of its children, so neither
            // the filter nor the grid appears until Visible is set to true elsewhere.
            __ctrl.Visible = false;
            __ctrl.Height = new System.Web.UI.WebControls.Unit(161D, System.Web.UI.WebControls.UnitType.Pixel);
            __ctrl.Width = new System.Web.UI.WebControls.Unit(974D, System.Web.UI.WebControls.UnitType.Pixel);
            System.Web.UI.IParserAccessor __parser = __ctrl;
            // The 974px div matches the panel and grid widths, and scrolling it calls
            // setScrollPos0 in the browser.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n<div id=\"div0\" style=\"OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGH" +
                        "T-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE: none" +
                        "\"  onscroll=\"setScrollPos0();\">\r\n    "));
            // The filter panel is added before the grid, so it renders above the grid inside the
            // same scrolling div.
            __parser.AddParsedSubObject(this.BuildPnlQuotasPatientFilter());
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            __parser.AddParsedSubObject(this.__BuildControlGVQuotasPatients());
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n</div>\r\n"));
            return __ctrl;
        }
    }
}
