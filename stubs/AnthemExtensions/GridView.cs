// Stand-in for the AnthemExtensions grid (assembly AnthemExtensions), written from the site's
// callers. The site's grids select a row when it is clicked and handle the selection in
// SelectedIndexChanging; here a click on a data row posts the page back with the grid's own
// "Select$<row>" command, which raises RowCommand, SelectedIndexChanging and
// SelectedIndexChanged as a select button in the row would.
using System;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace AnthemExtensions
{
    /// <summary>
    /// How a click on a row selects it, by the names the callers give. None: a row click does
    /// nothing; DoubleClick: a double click selects the row; every other value: a click selects
    /// it. Markup also gives the numbers 0 (a grid without selection handler) and 2.
    /// </summary>
    public enum RowClickEvent
    {
        None = 0,
        Select = 1,
        DoubleClick = 2,
        Builtin,
        ButtonClick,
        Click,
        ClientSelect,
        Command,
        Edit,
        LinkClick,
        MultiSelect,
        OnClick,
        OnRowMouseOver,
        OnSelectedIndexChanging,
        OneClick,
        RowClick,
        RowCommand,
        SelectIndexAndEdit,
        SelectRow,
        SingleClick,
        SingleRowSelection,
        Standard,
        Update
    }

    public class GridView : Anthem.GridView
    {
        public RowClickEvent RowClickEvent
        {
            get { object o = ViewState["RowClickEvent"]; return o == null ? RowClickEvent.None : (RowClickEvent)o; }
            set { ViewState["RowClickEvent"] = value; }
        }

        /// <summary>Image shown beside a column header sorted ascending.</summary>
        public string AscImage { get; set; }

        /// <summary>Image shown beside a column header sorted descending.</summary>
        public string DescImage { get; set; }

        public bool HidePagerOnOnePage { get; set; }
        public bool UseCoolPager { get; set; }
        public string TotalRecordString { get; set; }

        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            // The rows' click script calls __doPostBack, which the page writes only on request.
            if (RowClickEvent != RowClickEvent.None && Page != null)
                Page.ClientScript.GetPostBackEventReference(this, string.Empty);
        }

        protected override void Render(HtmlTextWriter writer)
        {
            if (RowClickEvent != RowClickEvent.None && Page != null)
            {
                string clientEvent = RowClickEvent == RowClickEvent.DoubleClick ? "ondblclick" : "onclick";
                foreach (GridViewRow row in Rows)
                {
                    if (row.RowType != DataControlRowType.DataRow)
                        continue;
                    // A click on a control inside the row (button, link, box, list) is left to
                    // that control.
                    row.Attributes[clientEvent] =
                        "var t=(event.target||event.srcElement);"
                        + "if(/^(INPUT|SELECT|OPTION|TEXTAREA|BUTTON|A)$/.test(t.tagName)||(t.parentNode&&t.parentNode.tagName=='A'))return;"
                        + Page.ClientScript.GetPostBackEventReference(this, "Select$" + row.RowIndex, true) + ";";
                }
            }
            base.Render(writer);
        }
    }
}
