/*
 * Shows a filterable, sortable and paged grid of inclusion rows for one selection and period, and
 * exports the same rows to a report. Almost all state lives in session, so it survives postbacks
 * and Anthem callbacks. The selection and period arrive through the web part connection in
 * Consommation, and the first run goes through FilterGVEdition: it reloads the table through
 * EditionManager, applies the text filters with a DataView and caches the result in EditionData,
 * while later runs only rebind that cache. Sorting, filtering and paging each rewrite EditionData
 * or the session page and row indexes, then go through InitializeSession, which clamps the
 * selected row, restores the page and rebinds. ListEdition and LstFilter turn the cached table and
 * the filter boxes into the lists handed to Edition.InitDataExport.
 */
using System;
using System.Data;
using System.Web.UI;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.WebControls;
using BLL;
using Objects.Commun;
using System.Web.UI.WebControls;
using Objects.Editions;
using System.Collections.Generic;
using Objects.Users;

namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Editions_Controls_DetailNbreInclusions : System.Web.UI.UserControl
    {
        #region Controls
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion
        /// <summary>
        /// One-shot session flag: when Consommation finds it true, it wipes the filters and cached
        /// rows, then resets it to false. The getter stores false on first read, so the key always
        /// exists afterwards.
        /// </summary>
        private bool ClearData
        {
            get
            {
                if (Session["ClearData"] != null)
                    return Convert.ToBoolean(Session["ClearData"]);

                Session["ClearData"] = false;
                return Convert.ToBoolean(Session["ClearData"]);
            }
            set { Session["ClearData"] = value; }
        }

        /// <summary>
        /// Session flag that tells Consommation and Page_Load whether the data has been loaded
        /// already: false means reload through FilterGVEdition, true means just rebind the cached
        /// EditionData.
        /// </summary>
        private bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null)
                    return Convert.ToBoolean(Session["IsExecuted"]);

                Session["IsExecuted"] = false;
                return Convert.ToBoolean(Session["IsExecuted"]);
            }
            set { Session["IsExecuted"] = value; }
        }

        /// <summary>
        /// Cached grid data shared by binding, sorting, filtering, counting and export. On first
        /// read an empty table named EditionData is stored and returned, so callers never get null.
        /// </summary>
        private DataTable EditionData
        {
            get
            {
                if (Session["C_EditionData0511"] != null)
                    return (DataTable)(Session["C_EditionData0511"]);

                Session["C_EditionData0511"] = new DataTable("EditionData");
                return (DataTable)(Session["C_EditionData0511"]);
            }
            set { Session["C_EditionData0511"] = value; }
        }

        private string EditionNumTreat
        {
            get
            {
                if (Session["EditionNumTreat"] != null)
                {
                    return Session["EditionNumTreat"].ToString();
                }
                return "";
            }
            set
            {
                // Rebuilds the cached selection header only when a previous value exists and
                // differs from the new one. The first assignment leaves Objesh to be built lazily
                // by its getter.
                if (Session["EditionNumTreat"] != null && Session["EditionNumTreat"].ToString() != value)
                {
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", value, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                }
                Session["EditionNumTreat"] = value;
            }
        }

        /// <summary>
        /// Built lazily from the current edition number, selection code, user name and culture, so
        /// it reflects whatever those session values hold at first read.
        /// </summary>
        private EditSelectionHeader Objesh
        {
            get
            {
                if (Session["Objesh"] != null)
                {
                    return (EditSelectionHeader)Session["Objesh"];
                }
                Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                return (EditSelectionHeader)Session["Objesh"];
            }
            set { Session["Objesh"] = value; }
        }

        private string SelectionCode
        {
            get
            {
                if (Session["C_SelectionCode"] != null)
                {
                    return Session["C_SelectionCode"].ToString();
                }
                return "";
            }
            set { Session["C_SelectionCode"] = value; }
        }

        /// <summary>
        /// On first read the getter stores a fixed default. LstFilter compares against the same
        /// value to print an empty begin date instead of the default.
        /// </summary>
        private DateTime BeginPeriod
        {
            get
            {
                if (Session["C_BeginPeriod"] != null) 
                    return (DateTime)(Session["C_BeginPeriod"]);

                Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                return (DateTime)(Session["C_BeginPeriod"]);
            }
            set { Session["C_BeginPeriod"] = value; }
        }

        /// <summary>
        /// Same pattern as BeginPeriod: a fixed default is stored on first read, and LstFilter
        /// treats that value as an unset end date.
        /// </summary>
        private DateTime EndPeriod
        {
            get
            {
                if (Session["C_EndPeriod"] != null)
                    return (DateTime)(Session["C_EndPeriod"]);

                Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                return (DateTime)(Session["C_EndPeriod"]);

            }
            set { Session["C_EndPeriod"] = value; }
        }

        /// <summary>
        /// The filter properties below return an empty string when their session key is absent;
        /// FilterGVEdition and Consommation write them.
        /// </summary>
        private string FilterProject
        {
            get
            {
                if (Session["0511FilterProject"] != null)
                    return Session["0511FilterProject"].ToString();
                return "";
            }
            set { Session["0511FilterProject"] = value; }
        }

        private string FilterEducator
        {
            get
            {
                if (Session["0511FilterEducator"] != null)
                    return Session["0511FilterEducator"].ToString();
                return "";
            }
            set { Session["0511FilterEducator"] = value; }
        }

        private string FilterCoordinator
        {
            get
            {
                if (Session["0511FilterCoordinator"] != null)
                    return Session["0511FilterCoordinator"].ToString();
                return "";
            }
            set { Session["0511FilterCoordinator"] = value; }
        }

        private string FilterNbV0
        {
            get
            {
                if (Session["0511FilterNbV0"] != null)
                    return Session["0511FilterNbV0"].ToString();
                return "";
            }
            set { Session["0511FilterNbV0"] = value; }
        }

        /// <summary>
        /// Consumer end of the web part connection: it receives the selection code and period from
        /// the provider.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            // Runs before the load check so a requested reset clears the filter boxes and the
            // cached rows before any reload or rebind.
            if (ClearData)
            {
                FilterProject = "";
                FilterCoordinator = "";
                FilterEducator = "";
                FilterNbV0 = "";

                TxtFilterProject.Text = FilterProject;
                TxtFilterCoordinator.Text = FilterCoordinator;
                TxtFilterEducator.Text = FilterEducator;
                EditionData.Rows.Clear();
                ClearData = false;
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
            }

            // The provider's selection and period are copied only on the first call; later calls
            // rebind the cached table and keep the stored values.
            if (!IsExecuted)
            {
                IsExecuted = true;
                SelectionCode = c.SelectionCode;
                BeginPeriod = c.BeginPeriod;
                EndPeriod = c.EndPeriod;
                FilterGVEdition();
            }
            else
            {
                FillGVEdition();
            }
        }

        /// <summary>
        /// Applies the shared hover behaviour to every image button. It runs on each request, not
        /// only the first.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets localized labels, tooltips and the headers of the four grid columns. LstFilter
        /// later reuses those headers as filter labels in the export.
        /// </summary>
        private void InitializeGlobalisation()
        {
            LblTotalNbV0.Text = Resources.Editions.LblTotalNbInclusionV0;

            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;

            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblEducator;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblPatient;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }

        /// <summary>
        /// On postbacks the grid is left to its own state. The first request sets the page size,
        /// localizes the controls and then loads or rebinds, following the same IsExecuted rule as
        /// Consommation.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!IsPostBack)
            {
                // The page size comes from an application parameter read through CommunManager and
                // parsed as an int.
                GVEdition.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                InitializeGlobalisation();
                if (!IsExecuted)
                {
                    FilterGVEdition();
                }
                else
                {
                    FillGVEdition();
                }
            }
        }

        #region FillGVEdition

        /// <summary>
        /// Every display path ends here, so the grid always shows the current EditionData.
        /// UpdateAfterCallBack makes Anthem send the grid back in callback responses as well.
        /// </summary>
        private void BindData()
        {
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            GVEdition.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Rebinds the cached data, restores the selected row stored in session, then refreshes the
        /// page and item labels.
        /// </summary>
        public void FillGVEdition()
        {
            BindData();
            // The cast needs the session key to already hold an int.
            InitializeSession((int)Session["DetailNbInclusionCurrentIndex"]);

            // With no rows the status shows the raw page index, for example "Page : 0 / 0".
            // Otherwise it shows the index one-based, so page index 2 of 4 reads "Page : 3 / 4".
            if (GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex + " / " + GVEdition.PageCount;
            }
            else
            {
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1) + " / " + GVEdition.PageCount;
            }

            Objects.Commun.Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterPatientInformation, Unit.Pixel(200), 16);

            FillLblCurrentItem();
        }

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }

        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// Direction toggles on every sort click, whatever the column. The first click starts from
        /// "asc" and is flipped at once, so it sorts descending.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = "asc";
            }

            // Example: the stored value "desc" becomes "asc". The expression then reads, for
            // example, "ProjectLabel asc".
            if ((Session["RefSortDirection"]).ToString().Equals("asc"))
            {
                Session["RefSortDirection"] = "desc";
            }
            else
            {
                Session["RefSortDirection"] = "asc";
            }
            Session["SortExpression"] = e.SortExpression;

            DataView DvEdition = EditionData.DefaultView;
            DvEdition.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            // The sorted view is copied into a new table so that paging, the item counter and
            // export all see the same sorted order.
            EditionData = DvEdition.ToTable();

            // Rebinds with the sorted table and keeps the previously selected row index.
            InitializeSession((int)Session["DetailNbInclusionCurrentIndex"]);
        }

        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Reloads the full data set before filtering, so each filter starts from fresh rows and
        /// not from the previous filtered result.
        /// </summary>
        private void FilterGVEdition()
        {
            InitializeSessionList();
            DataView DvEdition = EditionData.DefaultView;

            // The seed expression 1=1 is true for every row. Each IsEquals call receives the text
            // box, the column name and the expression built so far.
            var filter = "1=1";
            filter = Objects.Commun.Commun.IsEquals(this.TxtFilterProject, "ProjectLabel", filter);
            filter = Objects.Commun.Commun.IsEquals(this.TxtFilterCoordinator, "InitialSourceInformation", filter);
            filter = Objects.Commun.Commun.IsEquals(this.TxtFilterEducator, "DestinationInformation", filter);
            filter = Objects.Commun.Commun.IsEquals(this.TxtFilterPatientInformation, "PatientInformation", filter);

            DvEdition.RowFilter = filter;

            // Replaces the cache with only the matching rows, which also drops any earlier sort
            // order.
            EditionData = DvEdition.ToTable();

            FillGVEdition();

            // If the Count column is missing, the label keeps its previous text. If the table has
            // no rows, Sum gives DBNull, whose string is empty, so both total labels are hidden
            // below.
            if (EditionData.Columns.Contains("Count"))
            {
                LblDataTotalNbV0.Text = EditionData.Compute("Sum(Count)", string.Empty).ToString();
            }

            if (LblDataTotalNbV0.Text != "")
            {
                LblDataTotalNbV0.Visible = true;
                LblTotalNbV0.Visible = true;
            }
            else
            {
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
            }

            // Only the project, coordinator and educator filter texts are saved to session. The
            // patient text box is used for filtering but not stored here.
            FilterProject = TxtFilterProject.Text;
            FilterCoordinator = TxtFilterCoordinator.Text;
            FilterEducator = TxtFilterEducator.Text;
        }

        #endregion

        #region Gestion des exports

        ////This function gets the path of the print.
        #region GetPath
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Both lists are built from the current cached table and filter boxes, so the export
            // matches the filtered and sorted grid across all pages.
            List<Objects.Editions.EditionData> lstEdition = ListEdition();
            List<EditionFilter> lstFilter = LstFilter();

            Edition.InitDataExport(GetTitle(), lstEdition, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            // The grid control is stored in session for use outside this control.
            Session["GridView"] = GVEdition;
            // The export options window opens only when there are rows. It is opened by script
            // evaluated on the client after the callback, using the site path held in session.
            if (lstEdition.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(@"gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"] + @"/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Calls Commun.ClearTemp for the current user first. The name is the user name, an
        /// underscore and the page title text that starts two characters after its last colon, for
        /// example "Editions : Detail" gives "Detail".
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':')+2);
        }

        /// <summary>
        /// Maps the site-relative report file path, under the site folder held in session, to a
        /// physical server path.
        /// </summary>
        private string GetPath()
        {
            return Server.MapPath(@"/" + Session["SitePath"].ToString() + "/Reports/Editions/DetailNbInclusion.rpt");
        }

        private string GetTitle()
        {
            // The key code is a shared constant followed by "01". It is looked up as a localized
            // label in the SIMEDITION references.
            string strKeyCode = Commun.DETAILNBINCLUSIONPATIENTSTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", strKeyCode, "SIMEDITION", Profile.Culture);
        }
        #endregion

        #region LstFilter
        ////This function contructs a list of criterias for the print, containing the followings:
        #region
        //Predefined Selection
        //SelectionList
        //BeginPeriod
        //EndingPeriod
        //UserInterveningName for th edfaults filter
        //Project Filter
        //coordinator Filter
        //Educationswer Filter

        private List<EditionFilter> LstFilter()
        {
            // Entries are added in a fixed order: label entries, then value entries, with the
            // period values blanked when they still hold their defaults. The user record supplies
            // the intervening name.
            User objUser = UserManager.UsersGet("Username", Page.User.Identity.Name, Profile.Culture);
            List<EditionFilter> lstFilterValue = new List<EditionFilter>();

            lstFilterValue.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.FromString, false));
            lstFilterValue.Add(new EditionFilter(Objesh.SelectionLabel, "", ExportDataType.FromString, false));

            lstFilterValue.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.FromString, false));
            // The comparison is against the same default the BeginPeriod getter stores, so a
            // period that was never set prints as an empty value.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
            {
                lstFilterValue.Add(new EditionFilter(BeginPeriod.ToShortDateString(), "", ExportDataType.FromString, false));
            }
            else
            {
                lstFilterValue.Add(new EditionFilter("", "", ExportDataType.FromString, false));
            }

            lstFilterValue.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.FromString, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
            {
                lstFilterValue.Add(new EditionFilter(EndPeriod.ToShortDateString(), "", ExportDataType.FromString, false));
            }
            else
            {
                lstFilterValue.Add(new EditionFilter("", "", ExportDataType.FromString, false));
            }

            lstFilterValue.Add(new EditionFilter(objUser.InterveningName, "", ExportDataType.FromString, false));

            // The last four entries pair each grid column header with the current text of its
            // filter box, in column order.
            lstFilterValue.Add(new EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            lstFilterValue.Add(new EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));

            lstFilterValue.Add(new EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterEducator.Text));
            lstFilterValue.Add(new EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterPatientInformation.Text));

            return lstFilterValue;
        }
        #endregion

        #region EditionSelectionList
        #region EditionNSSelectionList

        /// <summary>
        /// Maps each cached row to an export record: the four grid columns go into DataField1 to
        /// DataField4 and the user's theme into DataField10.
        /// </summary>
        public List<Objects.Editions.EditionData> ListEdition()
        {
            List<Objects.Editions.EditionData> lstEdition = new List<Objects.Editions.EditionData>();

            foreach (DataRow dRow in EditionData.Rows)
            {
                Objects.Editions.EditionData objEdition = new Objects.Editions.EditionData();
                objEdition.DataField1 = dRow["ProjectLabel"].ToString();
                objEdition.DataField2 = dRow["InitialSourceInformation"].ToString();
                objEdition.DataField3 = dRow["DestinationInformation"].ToString();
                objEdition.DataField4 = dRow["PatientInformation"].ToString();
                objEdition.DataField10 = Profile.Theme;
                lstEdition.Add(objEdition);
            }
            return lstEdition;
        }
        #endregion
        #endregion


        #region Les fonctions qui trait,e l'affichage du contenue de Grid View aprés le r,sultat de recherche
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Moves forward only when the stored page is not the last one. FillPageGrid then
            // selects the first row of the new page.
            if ((int)Session["DetailNbInclusionCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["DetailNbInclusionCurrentPageIndex"] = (int)Session["DetailNbInclusionCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at page zero, so the stored index never goes negative.
            if ((int)Session["DetailNbInclusionCurrentPageIndex"] != 0)
            {
                Session["DetailNbInclusionCurrentPageIndex"] = (int)Session["DetailNbInclusionCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["DetailNbInclusionCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Moves the selection up within the current page only. Nothing happens on the first row or
        /// when no row is selected (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
            {
                InitializeSession(GVEdition.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection down within the current page until the last visible row. The
            // page is never changed here.
            if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
            {
                InitializeSession(GVEdition.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page, index PageCount - 1, unless already there.
            if ((int)Session["DetailNbInclusionCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["DetailNbInclusionCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }
        #endregion

        #region Les fonctions qui trait,e l'affichage du contenue de Grid View parla transmission des param,tre de recherche

        /// <summary>
        /// Central refresh: it sets the selected row, syncs the page index between session and
        /// grid, then rebinds and updates the item label.
        /// </summary>
        private void InitializeSession(int value)
        {
            // Rows.Count is the number of rows on the current page, so an index past it wraps to
            // the first row. With a page size of 10, index 12 becomes 0.
            if (value >= GVEdition.Rows.Count)
            {
                value = 0;
            }
            GVEdition.SelectedIndex = value;
            Session["DetailNbInclusionCurrentIndex"] = value;

            // A stored page that no longer exists, for example 5 after a filter leaves 3 pages, is
            // replaced by the grid's current page index instead of being applied.
            if ((int)Session["DetailNbInclusionCurrentPageIndex"] < GVEdition.PageCount)
            {
                GVEdition.PageIndex = (int)Session["DetailNbInclusionCurrentPageIndex"];
            }
            else
            {
                Session["DetailNbInclusionCurrentPageIndex"] = GVEdition.PageIndex;
            }
            BindData();
            FillLblCurrentItem();
        }

        /// <summary>
        /// Loads the raw data for the current edition number, selection header and period, then
        /// fixes the patient column according to the user's access.
        /// </summary>
        private void InitializeSessionList()
        {
            // A header without a type code is rebuilt from the current session values before the
            // query uses its fields.
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
            {
                Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
            }
            DataTable dtbList = EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, 
                Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", 
                "", "", "", 
                BeginPeriod, EndPeriod, Profile.Culture);

            User objUser = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            // Column changes are only made when the result has columns, so an empty schema skips
            // the Remove calls.
            if (dtbList.Columns.Count > 0)
            {
                // For access code "0", the patient code is renamed to PatientInformation. Filters,
                // grid and export can then always use that one column name, whichever value it
                // holds.
                if (objUser.AccesCode == "0")
                {
                    dtbList.Columns.Remove("PatientInformation");
                    dtbList.Columns["PatientCode"].ColumnName = "PatientInformation";
                }
                else
                {
                    dtbList.Columns.Remove("PatientCode");
                }
            }
            EditionData = dtbList;
        }
        #endregion

        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        /// <summary>
        /// Always selects the first row of the page stored in session, then refreshes the status
        /// and item labels the same way FillGVEdition does.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);

            if (GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex + " / " + GVEdition.PageCount;
            }
            else
            {
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1) + " / " + GVEdition.PageCount;
            }

            FillLblCurrentItem();
        }

        #region DesTxtFilterProject

        private void FillLblCurrentItem()
        {
            if (GVEdition.Rows.Count > 0)
            {
                // The position comes from Commun.GetIndex plus one. The total is the number of
                // rows across all pages of EditionData, for example "3 / 45".
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " +  (Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + EditionData.Rows.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
        }
        #endregion
        #endregion
        #endregion
    }
}
