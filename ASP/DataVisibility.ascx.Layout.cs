/*
 * Builds in code the controls for part of the data-visibility user control: a panel of
 * interveners, shown at first render, and a panel of medical structures, hidden at first render.
 * Each panel wraps a scrolling div around a row of filters and a grid. It also builds a sector
 * filter row and single column and header-style pieces for a sector grid. Small factory helpers
 * create filter text boxes, filter image buttons, panels and bound fields with a shared skin, size
 * and ID setup, and literal HTML table markup is placed between controls. Each build method stores
 * the control it creates in the matching field before returning it, so the handlers in the base
 * class reach those controls through the fields. In each filter row the text boxes and buttons
 * alternate, each box followed by its own button cell.
 */
using System.Drawing;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace ASP
{
    public partial class modules_projects_controls_datavisibility_ascx : Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility
    {
        /// <summary>
        /// Closes the current text-box cell and opens a centred 20px by 20px cell for the filter
        /// button that follows it.
        /// </summary>
        private const string FilterButtonCell = "\r\n            </td>\r\n            <td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n            ";
        /// <summary>
        /// The 974px by 161px box matches the size CreateVisibilityPanel gives the outer panel,
        /// while the filter row and grid inside it are 1640px or 1650px wide, so they scroll
        /// sideways within this div.
        /// </summary>
        private const string ScrollDivStyle = "OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE: none";

        /// <summary>
        /// Closes the button cell and opens the next text-box cell with the given style inserted
        /// verbatim: "width: 180px; height: 20px" yields a td whose style attribute is exactly that
        /// string.
        /// </summary>
        private static string FilterTextCell(string style)
        {
            return "\r\n            </td>\r\n            <td style=\"" + style + "\">\r\n                ";
        }

        /// <summary>
        /// The page skin is applied before ID and Width are assigned, so the explicit pixel width
        /// is written last and overrides any width the default skin sets.
        /// </summary>
        private AnthemExtensions.FilterTextBox CreateFilterTextBox(string id, int width)
        {
            AnthemExtensions.FilterTextBox textBox = new AnthemExtensions.FilterTextBox();
            textBox.ApplyStyleSheetSkin(Page);
            textBox.ID = id;
            textBox.Width = Unit.Pixel(width);
            return textBox;
        }

        /// <summary>
        /// SkinID has to be set before ApplyStyleSheetSkin so that the "ImgBtnFilter" skin is the
        /// one applied; the given handler is attached here, so the caller chooses which click
        /// handler the button raises.
        /// </summary>
        private Anthem.ImageButton CreateFilterButton(string id, ImageClickEventHandler handler)
        {
            Anthem.ImageButton button = new Anthem.ImageButton();
            button.SkinID = "ImgBtnFilter";
            button.ApplyStyleSheetSkin(Page);
            button.ID = id;
            button.Click += handler;
            return button;
        }

        /// <summary>
        /// Filter-row container: white, 20px high, with the "ms-formlabel FixedFilter" classes;
        /// callers pass the width of the grid below (1640, 1650) or of the visible area (974).
        /// </summary>
        private Anthem.Panel CreateFilterPanel(string id, int width)
        {
            Anthem.Panel panel = new Anthem.Panel();
            panel.ApplyStyleSheetSkin(Page);
            panel.ID = id;
            panel.BackColor = Color.White;
            panel.CssClass = "ms-formlabel FixedFilter";
            panel.Height = Unit.Pixel(20);
            panel.Width = Unit.Pixel(width);
            return panel;
        }

        /// <summary>
        /// Outer panel with the same 974 by 161 pixel box as ScrollDivStyle; visible sets whether
        /// it renders at first: true for interveners, false for work places.
        /// </summary>
        private Anthem.Panel CreateVisibilityPanel(string id, bool visible)
        {
            Anthem.Panel panel = new Anthem.Panel();
            panel.ApplyStyleSheetSkin(Page);
            panel.ID = id;
            panel.Visible = visible;
            panel.Height = Unit.Pixel(161);
            panel.Width = Unit.Pixel(974);
            return panel;
        }

        /// <summary>
        /// One column name serves as data field, sort expression and header text, so a header click
        /// sorts by that column name and the header shows the raw column name.
        /// </summary>
        private static BoundField CreateBoundField(string dataField)
        {
            BoundField field = new BoundField();
            field.DataField = dataField;
            field.SortExpression = dataField;
            field.HeaderText = dataField;
            return field;
        }

        /// <summary>
        /// Same field with a fixed cell width; the hidden key columns pass 0.
        /// </summary>
        private static BoundField CreateBoundField(string dataField, int itemWidth)
        {
            BoundField field = CreateBoundField(dataField);
            field.ItemStyle.Width = Unit.Pixel(itemWidth);
            return field;
        }

        #region Interventions
        /// <summary>
        /// The div calls the client function setScrollPos1 from its onscroll attribute and holds
        /// the filter row before the GVIntervening grid, so the row of filters sits directly above
        /// the grid's columns inside the same scrolling area.
        /// </summary>
        private Anthem.Panel __BuildControlPnlVisibilityIntervenings()
        {
            Anthem.Panel panel = CreateVisibilityPanel("PnlVisibilityIntervenings", true);
            PnlVisibilityIntervenings = panel;

            panel.Controls.Add(new LiteralControl("\r\n<div id=\"div1\" style=\"" + ScrollDivStyle + "\"  onscroll=\"setScrollPos1();\">\r\n    "));
            panel.Controls.Add(BuildPnlFilterIntervening());
            panel.Controls.Add(new LiteralControl("\r\n    "));
            panel.Controls.Add(BuildGVIntervening());
            panel.Controls.Add(new LiteralControl("\r\n  </div>\r\n"));
            return panel;
        }

        /// <summary>
        /// The box widths 180, 180, 180, 130, 130, 175 and 525, each plus its 20px button cell,
        /// give 200, 200, 200, 150, 150, 195 and 545. These are the widths of the seven visible
        /// grid columns, and they total 1,640px like the panel and grid, so each box lines up over
        /// its own column.
        /// </summary>
        private Anthem.Panel BuildPnlFilterIntervening()
        {
            Anthem.Panel panel = CreateFilterPanel("PnlFilterIntervening", 1640);
            PnlFilterIntervening = panel;

            // All seven buttons get ImgBtnFilter1_Click, so which button is clicked does not
            // change the handler that runs. The button numbers (1, 2, 4, 5, 7, 6, 8) follow the
            // field names, not the column order.
            TxtFilterName = CreateFilterTextBox("TxtFilterName", 180);
            ImgBtnFilter1 = CreateFilterButton("ImgBtnFilter1", ImgBtnFilter1_Click);
            TxtFilterFirstName = CreateFilterTextBox("TxtFilterFirstName", 180);
            ImgBtnFilter2 = CreateFilterButton("ImgBtnFilter2", ImgBtnFilter1_Click);
            TxtFilterSpeciality = CreateFilterTextBox("TxtFilterSpeciality", 180);
            ImgBtnFilter4 = CreateFilterButton("ImgBtnFilter4", ImgBtnFilter1_Click);
            TxtFilterPhone = CreateFilterTextBox("TxtFilterPhone", 130);
            ImgBtnFilter5 = CreateFilterButton("ImgBtnFilter5", ImgBtnFilter1_Click);
            TxtFilterType = CreateFilterTextBox("TxtFilterType", 130);
            ImgBtnFilter7 = CreateFilterButton("ImgBtnFilter7", ImgBtnFilter1_Click);
            TxtFilterConfidentInfo = CreateFilterTextBox("TxtFilterConfidentInfo", 175);
            ImgBtnFilter6 = CreateFilterButton("ImgBtnFilter6", ImgBtnFilter1_Click);
            TxtFilterAddress = CreateFilterTextBox("TxtFilterAddress", 525);
            ImgBtnFilter8 = CreateFilterButton("ImgBtnFilter8", ImgBtnFilter1_Click);

            // Starts the table and the first 180px cell; each later FilterTextCell call repeats
            // the width of the box that cell holds.
            panel.Controls.Add(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 180px; height: 20px\">\r\n                "));
            panel.Controls.Add(TxtFilterName);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter1);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 180px; height: 20px")));
            panel.Controls.Add(TxtFilterFirstName);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter2);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 180px; height: 20px")));
            panel.Controls.Add(TxtFilterSpeciality);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter4);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 130px; height: 20px")));
            panel.Controls.Add(TxtFilterPhone);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter5);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 130px; height: 20px")));
            panel.Controls.Add(TxtFilterType);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter7);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 175px; height: 20px")));
            panel.Controls.Add(TxtFilterConfidentInfo);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter6);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 525px; height: 20px")));
            panel.Controls.Add(TxtFilterAddress);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnFilter8);
            // Closes the last button cell, the row and the table.
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return panel;
        }

        /// <summary>
        /// Paging is on with PageSize 100 but the pager row is hidden, so the grid renders at most
        /// 100 rows per page and shows no page links. Sorting is on, columns are declared by hand
        /// rather than generated, and RowClickEvent is DoubleClick, unlike the Select used by the
        /// medical structure grid.
        /// </summary>
        private AnthemExtensions.GridView BuildGVIntervening()
        {
            AnthemExtensions.GridView grid = new AnthemExtensions.GridView();
            GVIntervening = grid;
            grid.ApplyStyleSheetSkin(Page);
            grid.ID = "GVIntervening";
            grid.AllowPaging = true;
            grid.PagerSettings.Visible = false;
            grid.AllowSorting = true;
            // DataKeyNames keeps each row's InterveningKey available through DataKeys even though
            // its column is hidden.
            grid.DataKeyNames = new string[] { "InterveningKey" };
            grid.Width = Unit.Pixel(1640);
            grid.AutoGenerateColumns = false;
            grid.RowClickEvent = AnthemExtensions.RowClickEvent.DoubleClick;
            grid.PageSize = 100;
            grid.HeaderStyle.CssClass = "ms-formlabel FixedHeader";

            // Column indexes 1 to 7 are read by the code-behind (headers, confidential column 6).
            BoundField keyField = CreateBoundField("InterveningKey", 0);
            // The hidden key column holds index 0, so the seven visible columns take indexes 1 to
            // 7.
            keyField.Visible = false;
            grid.Columns.Add(keyField);
            grid.Columns.Add(CreateBoundField("Name", 200));
            grid.Columns.Add(CreateBoundField("FirstName", 200));
            grid.Columns.Add(CreateBoundField("SpecialityLabel", 200));
            grid.Columns.Add(CreateBoundField("Phone", 150));
            grid.Columns.Add(CreateBoundField("InterveningTypeLabel", 150));
            grid.Columns.Add(CreateBoundField("ConfidentialInformation", 195));
            grid.Columns.Add(CreateBoundField("Address", 545));

            grid.RowDataBound += GVIntervening_RowDataBound;
            grid.Sorting += GVIntervening_Sorting;
            grid.SelectedIndexChanging += GVIntervening_SelectedIndexChanging;
            return grid;
        }
        #endregion

        #region MedicalStruct
        /// <summary>
        /// Box widths are 230, 130, 180, 180 and 830, in the same order as the grid's columns:
        /// name, type, phone, sector, address. The first four buttons use the 20px
        /// FilterButtonCell. The last button sits in its own cell without a width.
        /// </summary>
        private Anthem.Panel BuildPnlFilterMedicalStruct()
        {
            Anthem.Panel panel = CreateFilterPanel("PnlFilterMedicalStruct", 1650);
            PnlFilterMedicalStruct = panel;

            // All five buttons get ImgBtnMedicalStructFilter1_Click, which reads every one of the
            // five boxes, so any button applies the whole filter.
            TxtMedicalStructFilterCorporateName = CreateFilterTextBox("TxtMedicalStructFilterCorporateName", 230);
            ImgBtnMedicalStructFilter1 = CreateFilterButton("ImgBtnMedicalStructFilter1", ImgBtnMedicalStructFilter1_Click);
            TxtMedicalStructFilterStructType = CreateFilterTextBox("TxtMedicalStructFilterStructType", 130);
            ImgBtnMedicalStructFilter2 = CreateFilterButton("ImgBtnMedicalStructFilter2", ImgBtnMedicalStructFilter1_Click);
            TxtMedicalStructFilterPhone = CreateFilterTextBox("TxtMedicalStructFilterPhone", 180);
            ImgBtnMedicalStructFilter3 = CreateFilterButton("ImgBtnMedicalStructFilter3", ImgBtnMedicalStructFilter1_Click);
            TxtMedicalStructFilterSector = CreateFilterTextBox("TxtMedicalStructFilterSector", 180);
            ImgBtnMedicalStructFilter4 = CreateFilterButton("ImgBtnMedicalStructFilter4", ImgBtnMedicalStructFilter1_Click);
            TxtMedicalStructFilterAddressComplete = CreateFilterTextBox("TxtMedicalStructFilterAddressComplete", 830);
            ImgBtnMedicalStructFilter5 = CreateFilterButton("ImgBtnMedicalStructFilter5", ImgBtnMedicalStructFilter1_Click);

            panel.Controls.Add(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 230px; height: 20px\">\r\n                "));
            panel.Controls.Add(TxtMedicalStructFilterCorporateName);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnMedicalStructFilter1);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 130px; height: 20px")));
            panel.Controls.Add(TxtMedicalStructFilterStructType);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnMedicalStructFilter2);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 180px;height: 20px")));
            panel.Controls.Add(TxtMedicalStructFilterPhone);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnMedicalStructFilter3);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 180px; height: 20px")));
            panel.Controls.Add(TxtMedicalStructFilterSector);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnMedicalStructFilter4);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 830px;height: 20px")));
            panel.Controls.Add(TxtMedicalStructFilterAddressComplete);
            // Written out here rather than through FilterButtonCell, so this button cell has no
            // 20px width and takes whatever width is left in the row.
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n            <td style=\"height: 20px\" valign=\"middle\" align=\"center\">\r\n            "));
            panel.Controls.Add(ImgBtnMedicalStructFilter5);
            panel.Controls.Add(new LiteralControl("\r\n            </td>\r\n        </tr>\r\n    </table>\r\n"));
            return panel;
        }

        /// <summary>
        /// Same paging, sorting and header setup as the interveners grid, but with a two-part data
        /// key (StructCode, CorporateName) and RowClickEvent.Select instead of DoubleClick.
        /// </summary>
        private AnthemExtensions.GridView BuildGVMedicalStruct()
        {
            AnthemExtensions.GridView grid = new AnthemExtensions.GridView();
            GVMedicalStruct = grid;
            grid.ApplyStyleSheetSkin(Page);
            grid.ID = "GVMedicalStruct";
            grid.AllowPaging = true;
            grid.PagerSettings.Visible = false;
            grid.AllowSorting = true;
            // Both key values are kept per row, so a selected row exposes its code and its name
            // through DataKeys.
            grid.DataKeyNames = new string[] { "StructCode", "CorporateName" };
            grid.Width = Unit.Pixel(1650);
            grid.AutoGenerateColumns = false;
            grid.RowClickEvent = AnthemExtensions.RowClickEvent.Select;
            grid.PageSize = 100;
            grid.HeaderStyle.CssClass = "ms-formlabel FixedHeader";

            // CorporateName has no fixed width, so it takes what remains of the 1650px grid after
            // the other columns' 150 + 200 + 200 + 850 = 1,400px, about 250px.
            grid.Columns.Add(CreateBoundField("CorporateName"));
            grid.Columns.Add(CreateBoundField("StructTypeLabel", 150));
            grid.Columns.Add(CreateBoundField("Phone", 200));
            grid.Columns.Add(CreateBoundField("GeographicalSectorLabel", 200));
            grid.Columns.Add(CreateBoundField("AddressComplete", 850));

            // The handlers live in the base class: sorting re-applies the RowFilter saved by the
            // last filter click, and selecting stores the new row index.
            grid.RowDataBound += GVMedicalStruct_RowDataBound;
            grid.Sorting += GVMedicalStruct_Sorting;
            grid.SelectedIndexChanging += GVMedicalStruct_SelectedIndexChanging;
            return grid;
        }

        /// <summary>
        /// Built like the interveners panel but hidden at first render, using div2 and the client
        /// function setScrollPos2, and wrapping the medical structure filter row and grid.
        /// </summary>
        private Anthem.Panel __BuildControlPnlVisibilityWorkPlaces()
        {
            Anthem.Panel panel = CreateVisibilityPanel("PnlVisibilityWorkPlaces", false);
            PnlVisibilityWorkPlaces = panel;

            panel.Controls.Add(new LiteralControl("\r\n<div id=\"div2\" style=\"" + ScrollDivStyle + "\"  onscroll=\"setScrollPos2();\">\r\n"));
            panel.Controls.Add(BuildPnlFilterMedicalStruct());
            panel.Controls.Add(new LiteralControl("\r\n    "));
            panel.Controls.Add(BuildGVMedicalStruct());
            panel.Controls.Add(new LiteralControl("\r\n</div>\r\n"));
            return panel;
        }
        #endregion

        #region Sector
        /// <summary>
        /// Only the filter row is built here, inside a 974px panel with no scrolling div. All three
        /// buttons get ImgBtnSectorFilter1_Click, which reads all three boxes.
        /// </summary>
        private Anthem.Panel __BuildControlPnlSectorFilter()
        {
            Anthem.Panel panel = CreateFilterPanel("PnlSectorFilter", 974);
            PnlSectorFilter = panel;

            // The 180px IMS and ETMS boxes plus their 20px button cells match the 200px IMS and
            // ETMS columns; the 555px label box sits over the Label column, which has no fixed
            // width.
            TxtFilterSectorLabel = CreateFilterTextBox("TxtFilterSectorLabel", 555);
            ImgBtnSectorFilter1 = CreateFilterButton("ImgBtnSectorFilter1", ImgBtnSectorFilter1_Click);
            TxtFilterSectorIMS = CreateFilterTextBox("TxtFilterSectorIMS", 180);
            ImgBtnSectorFilter2 = CreateFilterButton("ImgBtnSectorFilter2", ImgBtnSectorFilter1_Click);
            TxtFilterSectorETMS = CreateFilterTextBox("TxtFilterSectorETMS", 180);
            ImgBtnSectorFilter3 = CreateFilterButton("ImgBtnSectorFilter3", ImgBtnSectorFilter1_Click);

            panel.Controls.Add(new LiteralControl("\r\n    <table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\" height: 20px\">\r\n        <tr>\r\n            <td style=\"width: 555px; height: 20px\">\r\n                "));
            panel.Controls.Add(TxtFilterSectorLabel);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnSectorFilter1);
            panel.Controls.Add(new LiteralControl(FilterTextCell("width: 180px; height: 20px")));
            panel.Controls.Add(TxtFilterSectorIMS);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnSectorFilter2);
            panel.Controls.Add(new LiteralControl(FilterTextCell("height: 20px;width:180px")));
            panel.Controls.Add(TxtFilterSectorETMS);
            panel.Controls.Add(new LiteralControl(FilterButtonCell));
            panel.Controls.Add(ImgBtnSectorFilter3);
            // Closes the last button cell, the row and the table.
            panel.Controls.Add(new LiteralControl("\r\n            </td> \r\n        </tr>\r\n    </table>\r\n"));
            return panel;
        }

        /// <summary>
        /// Changes only the CSS class of the style passed in, giving it the same "ms-formlabel
        /// FixedHeader" header class the two other grids set on HeaderStyle.
        /// </summary>
        private void __BuildControl__control55(TableItemStyle style)
        {
            style.CssClass = "ms-formlabel FixedHeader";
        }

        /// <summary>
        /// Zero-width SectorCode column that is not rendered, built the same way as the grid's
        /// hidden InterveningKey column.
        /// </summary>
        private BoundField __BuildControl__control57()
        {
            BoundField field = CreateBoundField("SectorCode", 0);
            field.Visible = false;
            return field;
        }

        /// <summary>
        /// Label has no fixed width, and its name matches "Label", the default sector sort
        /// expression set in Page_Load.
        /// </summary>
        private BoundField __BuildControl__control59()
        {
            return CreateBoundField("Label");
        }

        /// <summary>
        /// IMS and ETMS are both 200px, the width of a 180px filter box plus its 20px button cell.
        /// </summary>
        private BoundField __BuildControl__control60()
        {
            return CreateBoundField("IMS", 200);
        }

        private BoundField __BuildControl__control62()
        {
            return CreateBoundField("ETMS", 200);
        }
        #endregion
    }
}
