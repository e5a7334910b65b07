/*
 * Builds a prescription-sample listing entirely in code: a menu bar of navigation and export image
 * buttons with count labels, a hidden row of filter boxes, and a sortable paged grid inside a
 * scrolling div. During framework initialization it reads the current user's calculated-sample
 * list once to set RecordsCount, then restores the where and order clauses and the page index from
 * the session. Most navigation handlers re-read the whole list, sort it by FollowupLabel then
 * DoctorName, pick a position, store that row's PrescriptionHeaderGuid, show PnlContentNG and pass
 * the guid to CallServer. The filter handler turns the filled boxes into a DataView RowFilter and
 * rebinds the grid. Export runs OutputReport with the same shared PrescriptionHeaderGuid, from
 * either the export button or the "ExportReport" callback.
 */
using System;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using AnthemExtensions;
using BusinessLogic;
using BusinessLogic.Controls;
using DataAccessLayer.Tables;
using System.Text;


namespace Modules.Editions.Controls
{
    /// <summary>
    /// User control that draws no markup of its own. Every child control is created in
    /// BuildControlTree and wired to the handlers below.
    /// </summary>
    public class Modules_Editions_Controls_EchantillonsCalculeByDoctor : PageControlBase
    {

        #region Variables Declaration

        //------ Private Variables

        private DataSet dsItemList;
        /// <summary>
        /// Session key for the virtual item count and total-record string. cCstContext below serves
        /// as both the page-index session key and the access-right context.
        /// </summary>
        public const string VarPageName = "pDPrescriptionsDoctorSample";
        public const string cCstContext = "Doctor Prescriptions Sample";
        /// <summary>
        /// Filled from CurrentUser.Code in FrameworkInitialize and passed to every list fetch and
        /// to OutputReport.
        /// </summary>
        private string UserCode;
        #endregion

        #region Controls

        /// <summary>
        /// These fields are assigned by BuildMenuPanel rather than by markup, so they are null
        /// until BuildControlTree has run.
        /// </summary>
        protected Anthem.Panel PnlMenuEditionDetail;
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected Anthem.Label LblTotalCount;
        protected Anthem.Label LblDataTotalCount;

        /// <summary>
        /// Assigned by BuildFilterPanel. Each text box is read by ImgBtnFilter1_Click when any
        /// filter button is pressed.
        /// </summary>
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterDoctor;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterPatient;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterVisite;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterFollowupDate;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterCount;
        protected Anthem.ImageButton ImgBtnFilter6;

        /// <summary>
        /// Assigned by BuildGridView. Its column order fixes the cell indexes used in
        /// GVEdition_RowDataBound.
        /// </summary>
        protected AnthemExtensions.GridView GVEdition;

        #endregion

        #region Control Tree

        /// <summary>
        /// SkinID is set before ApplyStyleSheetSkin so the named skin is the one applied. The click
        /// handler is attached here because no markup declares it.
        /// </summary>
        private Anthem.ImageButton CreateImageButton(string id, string skinId, ImageClickEventHandler clickHandler)
        {
            Anthem.ImageButton button = new Anthem.ImageButton();
            button.SkinID = skinId;
            button.ApplyStyleSheetSkin(this.Page);
            button.ID = id;
            button.Click += clickHandler;
            return button;
        }

        /// <summary>
        /// fontSize is in pixels. AutoUpdateAfterCallBack makes Anthem re-render the label after
        /// each callback, so text set during a callback reaches the browser.
        /// </summary>
        private Anthem.Label CreateLabel(string id, double fontSize, bool bold, bool whiteText)
        {
            Anthem.Label label = new Anthem.Label();
            label.SkinID = "LblStandard";
            label.ApplyStyleSheetSkin(this.Page);
            label.ID = id;
            if (bold)
                label.Font.Bold = true;
            label.Font.Size = new FontUnit(new Unit(fontSize, UnitType.Pixel));
            if (whiteText)
                label.ForeColor = System.Drawing.Color.White;
            label.AutoUpdateAfterCallBack = true;
            return label;
        }

        /// <summary>
        /// No SkinID is set, so only the page's default text-box skin applies. The width is given
        /// in pixels.
        /// </summary>
        private AnthemExtensions.FilterTextBox CreateFilterTextBox(string id, double width)
        {
            AnthemExtensions.FilterTextBox textBox = new AnthemExtensions.FilterTextBox();
            textBox.ApplyStyleSheetSkin(this.Page);
            textBox.ID = id;
            textBox.Width = new Unit(width, UnitType.Pixel);
            return textBox;
        }

        /// <summary>
        /// Header text and sort expression both equal the data field. Clicking a header therefore
        /// sends that column name to GVEdition_Sorting.
        /// </summary>
        private BoundField CreateColumn(string dataField, double width)
        {
            BoundField column = new BoundField();
            column.DataField = dataField;
            column.HeaderText = dataField;
            column.SortExpression = dataField;
            column.ItemStyle.Width = new Unit(width, UnitType.Pixel);
            return column;
        }

        /// <summary>
        /// Controls are rendered in the order they are added, so the LiteralControl fragments
        /// between them must open and close the table cells exactly as shown. The skin IDs passed
        /// for some buttons differ from their control IDs and are used as they stand.
        /// </summary>
        private void BuildMenuPanel()
        {
            ImgBtnExport = CreateImageButton("ImgBtnExport", "ImgBtnExport", ImgBtnExport_Click);
            ImgBtnDebut = CreateImageButton("ImgBtnDebut", "ImgBtnDebut", ImgBtnDebut_Click);
            ImgBtnPrevPage = CreateImageButton("ImgBtnPrevPage", "ImgBtnPagePrés", ImgBtnPrevPage_Click);
            ImgBtnPrés = CreateImageButton("ImgBtnPrés", "ImgBtnPrés", ImgBtnPrés_Click);
            ImgBtnSuiv = CreateImageButton("ImgBtnSuiv", "ImgBtnSuiv", ImgBtnSuiv_Click);
            ImgBtnNextPage = CreateImageButton("ImgBtnNextPage", "ImgBtnPAgeSuiv", ImgBtnNextPage_Click);
            ImgBtnFin = CreateImageButton("ImgBtnFin", "ImgBtnFin", ImgBtnFin_Click);

            LblStatus = CreateLabel("LblStatus", 10d, false, true);
            LblSeparator = CreateLabel("LblSeparator", 10d, false, true);
            // The separator has empty text and a fixed 10px width, so it only adds a gap between
            // the two status labels.
            LblSeparator.Text = "";
            LblSeparator.Width = new Unit(10d, UnitType.Pixel);
            LblNbrItem = CreateLabel("LblNbrItem", 10d, false, true);
            LblTotalCount = CreateLabel("LblTotalCount", 10d, true, true);
            LblDataTotalCount = CreateLabel("LblDataTotalCount", 11d, true, false);

            PnlMenuEditionDetail = new Anthem.Panel();
            PnlMenuEditionDetail.SkinID = "PnlMenu";
            PnlMenuEditionDetail.ApplyStyleSheetSkin(this.Page);
            PnlMenuEditionDetail.ID = "PnlMenuEditionDetail";
            PnlMenuEditionDetail.Height = new Unit(20d, UnitType.Pixel);
            PnlMenuEditionDetail.Width = new Unit(976d, UnitType.Pixel);

            ControlCollection menu = PnlMenuEditionDetail.Controls;
            // The table has four cells: the buttons on the left in 320px, the status labels in
            // 300px, an empty spacer cell, and the right-aligned total labels.
            menu.Add(new LiteralControl("\r\n<table border=\"0\" cellpadding=\"0\" cellspacing=\"0\" style=\"width: 976px; height: 20px\">\r\n<tr>\r\n<td style=\"height: 20px;width:320px\" valign=\"middle\" align=\"left\">\r\n"));
            menu.Add(ImgBtnExport);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(ImgBtnDebut);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(ImgBtnPrevPage);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(ImgBtnPrés);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(ImgBtnSuiv);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(ImgBtnNextPage);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(ImgBtnFin);
            menu.Add(new LiteralControl("</td>\r\n<td style=\"height: 20px;width: 300px\" valign=\"top\" align=\"left\">\r\n"));
            menu.Add(LblStatus);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(LblSeparator);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(LblNbrItem);
            menu.Add(new LiteralControl("\r\n</td>\r\n<td style=\"height: 20px;width: 056px\">\r\n</td>\r\n<td style=\"width: 300px; height: 20px\" valign=\"top\" align=\"right\">\r\n"));
            menu.Add(LblTotalCount);
            menu.Add(new LiteralControl("\r\n"));
            menu.Add(LblDataTotalCount);
            menu.Add(new LiteralControl("\r\n</td>\r\n</tr>\r\n</table>\r\n"));
        }

        /// <summary>
        /// All six filter buttons are wired to ImgBtnFilter1_Click. Pressing any one of them
        /// applies every filled box at once, not just the box beside it.
        /// </summary>
        private void BuildFilterPanel()
        {
            TxtFilterProject = CreateFilterTextBox("TxtFilterProject", 106d);
            ImgBtnFilter1 = CreateImageButton("ImgBtnFilter1", "ImgBtnFilter", ImgBtnFilter1_Click);
            TxtFilterDoctor = CreateFilterTextBox("TxtFilterDoctor", 230d);
            ImgBtnFilter2 = CreateImageButton("ImgBtnFilter2", "ImgBtnFilter", ImgBtnFilter1_Click);
            TxtFilterPatient = CreateFilterTextBox("TxtFilterPatient", 240d);
            ImgBtnFilter3 = CreateImageButton("ImgBtnFilter3", "ImgBtnFilter", ImgBtnFilter1_Click);
            TxtFilterVisite = CreateFilterTextBox("TxtFilterVisite", 60d);
            ImgBtnFilter4 = CreateImageButton("ImgBtnFilter4", "ImgBtnFilter", ImgBtnFilter1_Click);
            TxtFilterFollowupDate = CreateFilterTextBox("TxtFilterFollowupDate", 80d);
            ImgBtnFilter5 = CreateImageButton("ImgBtnFilter5", "ImgBtnFilter", ImgBtnFilter1_Click);
            TxtFilterCount = CreateFilterTextBox("TxtFilterCount", 120d);
            ImgBtnFilter6 = CreateImageButton("ImgBtnFilter6", "ImgBtnFilter", ImgBtnFilter1_Click);

            PnlFilter = new Anthem.Panel();
            PnlFilter.ApplyStyleSheetSkin(this.Page);
            PnlFilter.ID = "PnlFilter";
            PnlFilter.BackColor = System.Drawing.Color.White;
            PnlFilter.CssClass = "ms-formlabel FixedFilter";
            PnlFilter.Height = new Unit(15d, UnitType.Pixel);
            PnlFilter.Width = new Unit(976d, UnitType.Pixel);

            // TextCell closes a button cell and opens a centred text-box cell. ButtonCell closes a
            // text-box cell and opens a 20px button cell. The first pair uses its own literal
            // because no cell precedes it.
            const string TextCell = "\r\n</td>\r\n<td align=\"center\" style=\" height: 20px\">\r\n";
            const string ButtonCell = "\r\n</td>\r\n<td style=\"width: 20px; height: 20px\" valign=\"middle\" align=\"center\">\r\n";

            ControlCollection filter = PnlFilter.Controls;
            filter.Add(new LiteralControl("\r\n<table cellpadding=\"0\" cellspacing=\"0\">\r\n<tr>\r\n<td valign=\"middle\" style=\"height: 20px\">\r\n"));
            filter.Add(TxtFilterProject);
            filter.Add(new LiteralControl("\r\n</td>\r\n<td style=\"height: 20px\" valign=\"middle\">\r\n"));
            filter.Add(ImgBtnFilter1);
            filter.Add(new LiteralControl(TextCell));
            filter.Add(TxtFilterDoctor);
            filter.Add(new LiteralControl(ButtonCell));
            filter.Add(ImgBtnFilter2);
            filter.Add(new LiteralControl(TextCell));
            filter.Add(TxtFilterPatient);
            filter.Add(new LiteralControl(ButtonCell));
            filter.Add(ImgBtnFilter3);
            filter.Add(new LiteralControl(TextCell));
            filter.Add(TxtFilterVisite);
            filter.Add(new LiteralControl(ButtonCell));
            filter.Add(ImgBtnFilter4);
            filter.Add(new LiteralControl(TextCell));
            filter.Add(TxtFilterFollowupDate);
            filter.Add(new LiteralControl(ButtonCell));
            filter.Add(ImgBtnFilter5);
            filter.Add(new LiteralControl(TextCell));
            filter.Add(TxtFilterCount);
            filter.Add(new LiteralControl(ButtonCell));
            filter.Add(ImgBtnFilter6);
            filter.Add(new LiteralControl("\r\n</td>\r\n</tr>\r\n</table>\r\n"));
        }

        /// <summary>
        /// Paging is enabled but the built-in pager is hidden, so page changes come only from the
        /// menu buttons. Columns are added in the order ProjectLabel, DoctorName, PatientCode,
        /// hidden PatientInformation, FollowupLabel, PrescriptionDate, NeededNearOfferedQuantity,
        /// then one unbound column.
        /// </summary>
        private void BuildGridView()
        {
            GVEdition = new AnthemExtensions.GridView();
            GVEdition.ApplyStyleSheetSkin(this.Page);
            GVEdition.ID = "GVEdition";
            GVEdition.AllowPaging = true;
            GVEdition.PagerSettings.Visible = false;
            GVEdition.AllowSorting = true;
            GVEdition.Width = new Unit(976d, UnitType.Pixel);
            GVEdition.AutoGenerateColumns = false;
            GVEdition.RowClickEvent = AnthemExtensions.RowClickEvent.RowClick;
            GVEdition.AscImage = "";
            GVEdition.DescImage = "";
            GVEdition.HidePagerOnOnePage = false;
            GVEdition.TotalRecordString = "";
            GVEdition.UseCoolPager = false;
            GVEdition.HeaderStyle.CssClass = "ms-formlabel FixedHeader";

            GVEdition.Columns.Add(CreateColumn("ProjectLabel", 126d));
            GVEdition.Columns.Add(CreateColumn("DoctorName", 250d));
            GVEdition.Columns.Add(CreateColumn("PatientCode", 260d));

            // The hidden column still occupies a cell index, so every column after it counts it.
            BoundField patientInformation = CreateColumn("PatientInformation", 260d);
            patientInformation.Visible = false;
            GVEdition.Columns.Add(patientInformation);

            GVEdition.Columns.Add(CreateColumn("FollowupLabel", 80d));

            BoundField prescriptionDate = CreateColumn("PrescriptionDate", 100d);
            // HtmlEncode is turned off so the dd/MM/yyyy format is applied to the bound date
            // value.
            prescriptionDate.DataFormatString = "{0:dd/MM/yyyy}";
            prescriptionDate.HtmlEncode = false;
            GVEdition.Columns.Add(prescriptionDate);

            // Built without CreateColumn, so it gets no fixed width, and both its header and its
            // cells are right-aligned.
            BoundField quantity = new BoundField();
            quantity.DataField = "NeededNearOfferedQuantity";
            quantity.HeaderText = "NeededNearOfferedQuantity";
            quantity.SortExpression = "NeededNearOfferedQuantity";
            quantity.ItemStyle.HorizontalAlign = HorizontalAlign.Right;
            quantity.HeaderStyle.HorizontalAlign = HorizontalAlign.Right;
            GVEdition.Columns.Add(quantity);

            // This column has no DataField, so it renders empty 20px cells at the right edge.
            BoundField lastColumn = new BoundField();
            lastColumn.ItemStyle.Width = new Unit(20d, UnitType.Pixel);
            lastColumn.ItemStyle.HorizontalAlign = HorizontalAlign.Right;
            GVEdition.Columns.Add(lastColumn);

            // The handlers are attached here because the grid is created in code and has no markup
            // to wire them.
            GVEdition.RowDataBound += GVEdition_RowDataBound;
            GVEdition.Sorting += GVEdition_Sorting;
            GVEdition.SelectedIndexChanging += GVEdition_SelectedIndexChanging;
        }

        /// <summary>
        /// Renders the menu first, then a 347px scrolling div holding the filter row and the grid.
        /// The div's onscroll calls the client function setScrollPos1.
        /// </summary>
        private void BuildControlTree()
        {
            BuildMenuPanel();
            BuildFilterPanel();
            BuildGridView();

            Controls.Add(PnlMenuEditionDetail);
            Controls.Add(new LiteralControl("\r\n <div id=\"div1\" style=\"OVERFLOW:auto; WIDTH: 976px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 347px; BORDER-BOTTOM-STYLE: none\"  onscroll=\"setScrollPos1();\">\r\n"));
            Controls.Add(PnlFilter);
            Controls.Add(new LiteralControl("\r\n"));
            Controls.Add(GVEdition);
            Controls.Add(new LiteralControl("\r\n </div>"));
        }

        #endregion

        #region Private Functions


        /// <summary>
        /// Restores the values that ImgBtnPrés_Click and ImgBtnSuiv_Click save under VarPageName.
        /// It runs from Page_Load, after FrameworkInitialize has reset VirtualItemCount to 0.
        /// </summary>
        private void LoadObjectsFromSession()
        {
            VirtualItemCount = CurrentSession.GetVirtualItemCount(VarPageName);
            TotalRecordString = CurrentSession.GetTotalRecord(VarPageName);
        }

        /// <summary>
        /// Passes this control's context and the search right to CheckAccessRight together with the
        /// given clause, and returns that call's result.
        /// </summary>
        public Boolean GetSearchStatus(WhereClause WhereClauseParam)
        {
            Boolean Result = false;
            Result = CheckAccessRight(cCstContext, cCST_ACCESS_RIGHT_SEARCH, WhereClauseParam, true);
            return Result;
        }

        /// <summary>
        /// Doubles single quotes so the value stays inside the quoted LIKE literal of a RowFilter
        /// expression; for example O'Neil becomes O''Neil. Callers pass only non-empty text-box
        /// values.
        /// </summary>
        private static string EscapeFilterValue(string value)
        {
            return value.Replace("'", "''");
        }

        #endregion



        /// <summary>
        /// The control tree is built first, so the fields below exist before they are configured.
        /// Creating it this early lets view state and postback events reach the dynamically added
        /// controls.
        /// </summary>
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();

            BuildControlTree();

            UserCode = CurrentUser.Code;




            NodeCode = Tools.GetNodeCodeFromQueryString(CurrentQueryString);
            EditionFilterName = "Doctor Sample Calculed".ToCamelCase();
            // This first fetch only sets RecordsCount. Later fetches pass RecordsCount as their
            // fourth argument.
            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, 1, Tools.GetDefaultCulture());

            // RecordsCount is the upper bound used by ImgBtnNextPage_Click and ImgBtnFin_Click
            // when choosing a selected index.
            RecordsCount = dsItemList.Tables[0].Rows.Count;

            AffectObjectFrontEnd();


            // The where and order clauses come from the session, so they survive across requests.
            // WhereClauseData is given the same clause.
            WhereClause = CurrentSession.GetCurrentDoctorSampleWhereClause();
            OrderByClause = CurrentSession.GetCurrentDoctorSampleOrderByClause();


            this.WhereClauseData = WhereClause;

            // The count starts at 0 here and is replaced by the session value in Page_Load. The
            // page index is restored from the session under cCstContext.
            this.VirtualItemCount = 0;
            this.PageIndex = CurrentSession.GetPageIndex(cCstContext);
            this.CurrentPageIndex = this.PageIndex;
            this.TotalPageNumber = 1;

            // Turns off browser autocomplete on each of the six filter boxes.
            TxtFilterProject.AutoCompleteType = AutoCompleteType.Disabled;
            TxtFilterDoctor.AutoCompleteType = AutoCompleteType.Disabled;
            TxtFilterPatient.AutoCompleteType = AutoCompleteType.Disabled;
            TxtFilterVisite.AutoCompleteType = AutoCompleteType.Disabled;
            TxtFilterFollowupDate.AutoCompleteType = AutoCompleteType.Disabled;
            TxtFilterCount.AutoCompleteType = AutoCompleteType.Disabled;

            // With the panel hidden, GVEdition_RowDataBound paints the first cell of each row
            // white instead of yellow.
            PnlFilter.Visible = false;

            // The first entry matches the "FollowupLabel , DoctorName" sort that the navigation
            // and filter handlers apply to their views.
            this.OrderByList.Add("FollowupLabel , DoctorName");
            this.OrderByList.Add("PrescriptionDate");
            this.OrderByList.Add("NeededNearOfferedQuantity");
            this.OrderByList.Add("ProjectLabel");
            this.OrderByList.Add("DoctorName");
            this.OrderByList.Add("PatientCode");

            GVEdition.SortExpressionDefaultRowIndex = 4;


        }


        /// <summary>
        /// Runs on every request, after FrameworkInitialize, so the session values it loads take
        /// precedence over the zero set there.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            SetStyleSheetTheme();
            LoadObjectsFromSession();
        }

        /// <summary>
        /// DataItem must be a DataRowView, as a grid data item is, or the cast throws. The field's
        /// text is looked up through UserManager.GetCodeValue in the current language.
        /// </summary>
        public string GetCodeValueFromDataTable(object DataItem, string FieldName)
        {
            DataRowView DataRowItem = (DataRowView)DataItem;
            string Result = "";
            Result = UserManager.GetCodeValue(DataRowItem[FieldName].ToString(), CurrentLanguageCode);
            return Result;

        }


        #region***GVEdition_RowDataBound


        /// <summary>
        /// Only data rows are decorated. A click posts back "Select$" plus the row index to the
        /// grid, which raises GVEdition_SelectedIndexChanging for that row.
        /// </summary>
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            if (e.Row.RowType == (DataControlRowType.DataRow))
            {
                // Passing true registers the postback for event validation, so the "Select$n"
                // argument is accepted when it comes back.
                e.Row.Attributes.Add("onclick", ClientScript.GetPostBackClientHyperlink(this.GVEdition, "Select$" + e.Row.RowIndex.ToString(), true));
                // Each binding gives the row a new GUID ID, which the highlight script calls then
                // receive. The "Id" attribute added after it carries the 1-based position, so row
                // index 0 gets "1".
                e.Row.ID = Guid.NewGuid().ToString();
                e.Row.Attributes.Add("onMouseOver", "highlightTRtoggle_v1('" + e.Row.ID + "'); OverTR(" + e.Row.RowIndex.ToString() + ")");
                e.Row.Attributes.Add("onMouseOut", "highlightTRtoggle_v1('" + e.Row.ID + "'); OutTR(" + e.Row.RowIndex.ToString() + ")");

                e.Row.Attributes.Add("Id", (e.Row.RowIndex + 1).ToString());
                e.Row.Attributes.Add("style", "cursor:hand;");

                // The first cell is yellow while the filter panel is shown and white otherwise.
                if (PnlFilter.Visible)
                    e.Row.Cells[0].BackColor = (System.Drawing.Color.FromName("#FFFF99"));
                else
                    e.Row.Cells[0].BackColor = (System.Drawing.Color.FromName("#FFFFFF"));

            }
        }
        #endregion

        #region***ImgBtnDebut_Click
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {

            // Each navigation handler re-fetches the list and applies the same sort, so a position
            // here refers to the same row as in the other handlers.
            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, RecordsCount, Tools.GetDefaultCulture());
            DataTable dtv = dsItemList.Tables[0];
            DataView dv = new DataView(dtv);

            dv.Sort = "FollowupLabel , DoctorName";

            // Guards the empty list, where dv[0] would throw.
            if (dv.Count > 0)
                PrescriptionHeaderGuid = dv[0]["PrescriptionHeaderGuid"].ToString();

            Int32 intno = 0;
            foreach (DataRowView dr in dv)
            {

                // The loop finds the first row's prescription, taken above, and selects and opens
                // its position 0. With an empty list the selection and the opened item stay
                // unchanged.
                if (PrescriptionHeaderGuid == dr["PrescriptionHeaderGuid"].ToString())
                {


                    GVEdition.SelectedIndex = intno;

                    PnlContentNG.Visible = true;
                    this.CallServer(PrescriptionHeaderGuid, "");

                    break;

                }
                intno++;
            }



        }

        #endregion

        #region***ImgBtnPrevPage_Click
        /// <summary>
        /// Looks for the current PrescriptionHeaderGuid in the sorted view and selects the row one
        /// before it. For example, a guid found at position 5 selects 4 and opens that row's guid.
        /// If the guid is not in the view, nothing changes.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, RecordsCount, Tools.GetDefaultCulture());
            DataTable dtv = dsItemList.Tables[0];
            DataView dv = new DataView(dtv);

            dv.Sort = "FollowupLabel , DoctorName";

            Int32 intno = 0;
            foreach (DataRowView dr in dv)
            {

                if (PrescriptionHeaderGuid == dr["PrescriptionHeaderGuid"].ToString())
                {


                    // The step back starts from the found position. At the first row the index
                    // stays at 0, so the first row is opened again.
                    GVEdition.SelectedIndex = intno;
                    if (GVEdition.SelectedIndex != 0)
                        GVEdition.SelectedIndex = GVEdition.SelectedIndex - 1;


                    PrescriptionHeaderGuid = dv[GVEdition.SelectedIndex]["PrescriptionHeaderGuid"].ToString();

                    PnlContentNG.Visible = true;
                    this.CallServer(PrescriptionHeaderGuid, "");

                    break;

                }
                intno++;
            }






        }


        #endregion

        #region***ImgBtnPrés_Click
        /// <summary>
        /// Works at page level rather than row level. PageIndex 2 becomes 1, and 0 stays 0. The
        /// grid's virtual count and the new page index are saved in the session before OpenItem(0)
        /// opens the page's first item.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            this.VirtualItemCount = GVEdition.CurrentVirtualItemsCount;

            if (GVEdition.PageIndex != 0)
            {
                GVEdition.PageIndex = GVEdition.PageIndex - 1;
            }

            CurrentSession.SetVirtualItemCount(VarPageName, VirtualItemCount);
            CurrentSession.SetPageIndex(cCstContext, GVEdition.PageIndex);

            OpenItem(0);
        }

        #endregion

        #region***ImgBtnSuiv_Click
        /// <summary>
        /// Advances the grid one page. If the grid keeps the old index, the virtual count is
        /// cleared.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            this.VirtualItemCount = GVEdition.CurrentVirtualItemsCount;

            Int32 VarPageIndex = 0;
            VarPageIndex = GVEdition.PageIndex;

            GVEdition.PageIndex = VarPageIndex + 1;

            if (GVEdition.PageIndex == VarPageIndex)
            {
                this.VirtualItemCount = 0;
            }

            CurrentSession.SetVirtualItemCount(VarPageName, VirtualItemCount);
            CurrentSession.SetPageIndex(cCstContext, GVEdition.PageIndex);

            OpenItem(0);





            // The count is then reset to 0, saved, and OpenItem(0) runs again. As a result the
            // session ends with a virtual count of 0 on every path, along with the new page index.
            this.VirtualItemCount = GVEdition.CurrentVirtualItemsCount;
            this.VirtualItemCount = 0;


            CurrentSession.SetVirtualItemCount(VarPageName, VirtualItemCount);
            OpenItem(0);


            if (GVEdition.PageIndex == VarPageIndex)
            {
                this.VirtualItemCount = 0;
            }

            CurrentSession.SetVirtualItemCount(VarPageName, VirtualItemCount);
            CurrentSession.SetPageIndex(cCstContext, GVEdition.PageIndex);


        }
        #endregion

        #region***ImgBtnNextPage_Click
        /// <summary>
        /// Moves the selection down one row without passing RecordsCount. With 12 records, index 11
        /// stays 11 and the last row is reopened. With no prior selection (index -1), it moves to
        /// 0.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, RecordsCount, Tools.GetDefaultCulture());

            DataTable dtv = dsItemList.Tables[0];
            DataView dv = new DataView(dtv);

            dv.Sort = "FollowupLabel , DoctorName";



            if (GVEdition.SelectedIndex + 1 < RecordsCount)
                GVEdition.SelectedIndex = GVEdition.SelectedIndex + 1;

            // With no records nothing is opened. Otherwise the guid at the selected position of
            // the sorted view is shown.
            if (RecordsCount > 0)
            {
                PrescriptionHeaderGuid = dv[GVEdition.SelectedIndex]["PrescriptionHeaderGuid"].ToString();
                PnlContentNG.Visible = true;
                this.CallServer(PrescriptionHeaderGuid, "");
            }
        }
        #endregion

        #region***ImgBtnFin_Click
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {

            // Fetched and sorted like the other handlers, so RecordsCount - 1 addresses the last
            // row of the same order.
            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, RecordsCount, Tools.GetDefaultCulture());
            DataTable dtv = dsItemList.Tables[0];
            DataView dv = new DataView(dtv);

            dv.Sort = "FollowupLabel , DoctorName";



            // Last row of the sorted list. With 12 records this selects index 11; with none,
            // nothing is selected or opened.
            if (RecordsCount > 0)
            {
                GVEdition.SelectedIndex = RecordsCount - 1;
                PrescriptionHeaderGuid = dv[GVEdition.SelectedIndex]["PrescriptionHeaderGuid"].ToString();
                PnlContentNG.Visible = true;
                this.CallServer(PrescriptionHeaderGuid, "");
            }
        }

        #endregion

        #region***GVEdition_Sorting

        /// <summary>
        /// The page is reset to the first one and the sort arguments are saved in the session
        /// before UpdateGridView rebinds. The first row is selected after the rebind so that the
        /// new binding does not override the selection.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            this.CurrentPageIndex = 0;
            CurrentSession.SetParamGridViewSort(e);
            this.SortExpression = e.SortExpression;
            UpdateGridView();
            GVEdition.SelectedIndex = 0;
        }


        #endregion

        #region***GVEdition_SelectedIndexChanges
        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {

            // Re-fetched and sorted the same way as the navigation handlers, so the position
            // computed below indexes that order.
            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, RecordsCount, Tools.GetDefaultCulture());

            DataTable dtv = dsItemList.Tables[0];
            DataView dv = new DataView(dtv);

            dv.Sort = "FollowupLabel , DoctorName";

            // The row position is computed as NewSelectedIndex + PageSize * PageIndex. For
            // example, NewSelectedIndex 3, PageSize 10 and PageIndex 1 give position 13 in the
            // sorted view. A row whose PrescriptionHeaderGuid is DBNull is skipped and nothing is
            // opened.
            if (dv[e.NewSelectedIndex + GVEdition.PageSize * GVEdition.PageIndex]["PrescriptionHeaderGuid"] != System.DBNull.Value)
            {
                PrescriptionHeaderGuid = dv[e.NewSelectedIndex + GVEdition.PageSize * GVEdition.PageIndex]["PrescriptionHeaderGuid"].ToString();
                PnlContentNG.Visible = true;
                this.CallServer(PrescriptionHeaderGuid, "");
            }
        }
        #endregion

        #region***ImgBtnFilter1_Click
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Each non-empty filter box adds one condition to the "1=1" seed, so all filled boxes
            // apply together. If every box is empty, the view is not restricted.
            System.Text.StringBuilder VarWhereClauseParam = new System.Text.StringBuilder();
            VarWhereClauseParam.Append("1=1");




            if (TxtFilterProject.Text != "")
            {
                // Each condition is a substring match; for example, typing Du gives " AND
                // (DoctorName LIKE '%Du%')".
                VarWhereClauseParam.Append(" AND (ProjectLabel" + " LIKE '%" + EscapeFilterValue(TxtFilterProject.Text) + "%')");
            }

            if (TxtFilterDoctor.Text != "")
            {
                VarWhereClauseParam.Append(" AND (DoctorName" + " LIKE '%" + EscapeFilterValue(TxtFilterDoctor.Text) + "%')");
            }


            if (TxtFilterPatient.Text != "")
            {
                // The patient box matches the code and information joined by a space, so a single
                // search can span both fields.
                VarWhereClauseParam.Append(" AND (PatientCode + ' ' + PatientInformation" + " LIKE '%" + EscapeFilterValue(TxtFilterPatient.Text) + "%')");
            }

            if (TxtFilterVisite.Text != "")
            {
                VarWhereClauseParam.Append(" AND (FollowupLabel" + " LIKE '%" + EscapeFilterValue(TxtFilterVisite.Text) + "%')");
            }

            if (TxtFilterFollowupDate.Text != "")
            {
                // Converting to System.String lets LIKE match the text form of a date or number
                // column. The match is against that string, not against the typed value parsed as
                // a date or number.
                VarWhereClauseParam.Append(" AND (Convert(FollowupDate, 'System.String')" + " LIKE '%" + EscapeFilterValue(TxtFilterFollowupDate.Text) + "%')");
            }


            if (TxtFilterCount.Text != "")
            {
                VarWhereClauseParam.Append(" AND (Convert(NeededNearOfferedQuantity, 'System.String')" + " LIKE '%" + EscapeFilterValue(TxtFilterCount.Text) + "%')");
            }



            dsItemList = PrescriptionHeaderManager.GetSampleCalculedByDoctor(UserCode, CurrentLanguageCode, 0, RecordsCount, Tools.GetDefaultCulture());

            DataTable dtv = dsItemList.Tables[0];
            DataView dv = new DataView(dtv);

            // The view is filtered, then sorted, then bound, so the grid shows only the matching
            // rows in FollowupLabel, DoctorName order.
            dv.RowFilter = VarWhereClauseParam.ToString();
            dv.Sort = "FollowupLabel , DoctorName";
            GVEdition.DataSource = dv;
            GVEdition.DataBind();

            // If the previously opened guid survives the filter, its new position becomes the
            // selection. Otherwise the selected index is left as it was.
            Int32 intno = 0;
            foreach (DataRowView dr in dv)
            {
                if (PrescriptionHeaderGuid == dr["PrescriptionHeaderGuid"].ToString())
                {
                    GVEdition.SelectedIndex = intno;
                    break;
                }
                intno++;
            }


            // The filtered count replaces RecordsCount. Later handlers use it as both their fetch
            // argument and their selection bound.
            RecordsCount = dv.Count;
        }
        #endregion



        #region***DownloadReport
        /// <summary>
        /// Exports the report for the currently stored PrescriptionHeaderGuid, using the user code
        /// and the default culture.
        /// </summary>
        protected void DownloadReport()
        {
            OutputReport(PrescriptionHeaderGuid, UserCode, GetDefaultCulture());

        }

        /// <summary>
        /// Only the "ExportReport" callback argument triggers an action; any other value is
        /// ignored.
        /// </summary>
        protected void Anthem_CallBack(object sender, AnthemEventArgs e)
        {

            switch (Anthem.Manager.CallBackArgument)
            {
                case "ExportReport":

                    OutputReport(PrescriptionHeaderGuid, UserCode, GetDefaultCulture());

                    break;

            }

        }
        #endregion

        #region***ImgBtnExport_Click
        /// <summary>
        /// The button path ends in the same OutputReport call as the "ExportReport" callback.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {

            this.DownloadReport();

        }
        #endregion
    }
}
