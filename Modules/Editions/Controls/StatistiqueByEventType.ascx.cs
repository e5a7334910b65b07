/*
 * Shows a grid of per-event-type counts that can be filtered, sorted, paged and exported, and
 * keeps all of its state in Session so it survives Anthem callbacks and postbacks. A provider web
 * part calls Consommation with a selection code and a period. On the first call, FilterGVEdition
 * reloads rows through BLL.EditionManager, narrows them with the filter text boxes and replaces
 * the cached EditionData table with the result. Later calls only rebind that cached table. Paging
 * and row navigation go through session index keys and InitializeSession, which rebinds the grid.
 * Export turns EditionData and the filter texts into lists for Edition.InitDataExport.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;

using Objects.Commun;

namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Editions_Controls_StatistiqueByEventType : System.Web.UI.UserControl
    {
        #region Controls
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblNbrItem;
        protected Anthem.Label LblTotalNbV0;
        protected Anthem.Label LblDataTotalNbV0;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterCoordinator;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterEducator;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterEvent;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterNbVisite;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.GridView GVEdition;
        #endregion
        #region ObjectReference
        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }
        #endregion

        #region Properties
        /// <summary>
        /// Session-backed flag. The getter stores false on first read, so the key exists from then
        /// on. When the flag is true, Consommation empties the filters and the cached rows, then
        /// sets it back to false.
        /// </summary>
        public bool ClearData
        {
            get {
                if (Session["ClearData"] != null)
                    return (bool)Session["ClearData"];

                Session["ClearData"] = false; ;
                return (bool)Session["ClearData"];

            }
            set
            {
                Session["ClearData"] = value;
            }
        }

        /// <summary>
        /// Decides between a full reload-and-filter and a plain rebind of the cached EditionData.
        /// In the code shown, only Consommation sets it to true, on its first run.
        /// </summary>
        public bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null)
                    return (bool)Session["IsExecuted"];

                Session["IsExecuted"] = false; ;
                return (bool)Session["IsExecuted"];
            }
            set
            {
                Session["IsExecuted"] = value;
            }
        }

        /// <summary>
        /// Holds the current, already filtered rows. When the key is missing, the getter stores an
        /// empty table with no columns, so callers never get null. Because filtering overwrites
        /// this table, a new filter has to reload the source first instead of narrowing the
        /// previous subset.
        /// </summary>
        public DataTable EditionData
        {
            get
            {
                if (Session["C_EditionData0502"] != null)
                    return (DataTable)Session["C_EditionData0502"];

                Session["C_EditionData0502"] = new DataTable("EditionData"); ;
                return (DataTable)Session["C_EditionData0502"];
            }
            set
            {
                Session["C_EditionData0502"] = value;
            }
        }

        public string EditionNumTreat
        {
            get
            {
                if (Session["EditionNumTreat"] != null)
                    return Session["EditionNumTreat"].ToString();
                else
                    return "";
            }
            set
            {
                // A new header is built only when an earlier value existed and differs from the
                // new one, so Objesh follows the new treatment number. On the first assignment the
                // key is null, so Objesh is left for its lazy getter to build.
                if (Session["EditionNumTreat"] != null && Session["EditionNumTreat"].ToString() != value)
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                
                Session["EditionNumTreat"] = value;
            }
        }
        public Objects.Editions.EditSelectionHeader Objesh
        {
            get
            {
                if (Session["Objesh"] != null)
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];

                // Built lazily from the current EditionNumTreat and SelectionCode plus the user
                // name and culture. InitializeSessionList rebuilds it the same way when its
                // SelectionTypeCode is empty.
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                return (Objects.Editions.EditSelectionHeader)Session["Objesh"];

            }
            set
            {
                Session["Objesh"] = value;
            }
        }

        public string SelectionCode
        {
            get
            {
                if (Session["C_SelectionCode"] != null)
                    return Session["C_SelectionCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["C_SelectionCode"] = value;
            }
        }

        public DateTime BeginPeriod
        {
            get
            {
                if (Session["C_BeginPeriod"] != null)
                    return (System.DateTime)Session["C_BeginPeriod"];

                // Default used when no period has been consumed. LstFilter compares against the
                // same literal so that it exports a blank instead of this value. Day and month are
                // equal, so the string parses to the same date whichever order the culture uses.
                Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                return (System.DateTime)Session["C_BeginPeriod"];
            }
            set
            {
                Session["C_BeginPeriod"] = value;
            }
        }
        public DateTime EndPeriod
        {
            get
            {
                if (Session["C_EndPeriod"] != null)
                    return (System.DateTime)Session["C_EndPeriod"];

                // Same default pattern as BeginPeriod, and LstFilter tests for this exact literal
                // as well.
                Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                return (System.DateTime)Session["C_EndPeriod"];
            }
            set
            {
                Session["C_EndPeriod"] = value;
            }
        }
        /// <summary>
        /// The five Filter properties keep the last applied text of each filter box, one session
        /// key per column. FilterGVEdition writes them after each filter, and Consommation empties
        /// them when ClearData is set.
        /// </summary>
        public string FilterProject
        {
            get
            {
                if (Session["0502FilterProject"] != null)
                    return Session["0502FilterProject"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0502FilterProject"] = value;
            }
        }
        public string FilterEducator
        {
            get
            {
                if (Session["0502FilterEducator"] != null)
                    return Session["0502FilterEducator"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0502FilterEducator"] = value;
            }
        }
        public string FilterCoordinator
        {
            get
            {
                if (Session["0502FilterCoordinator"] != null)
                    return Session["0502FilterCoordinator"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0502FilterCoordinator"] = value;
            }
        }
        public string FilterEvent
        {
            get
            {
                if (Session["0502FilterEvent"] != null)
                    return Session["0502FilterEvent"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0502FilterEvent"] = value;
            }
        }
        public string FilterNbV0
        {
            get
            {
                if (Session["0502FilterNbV0"] != null)
                    return Session["0502FilterNbV0"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0502FilterNbV0"] = value;
            }
        }
        #endregion

        #region Consommation
        /// <summary>
        /// Consumer end of the web part connection point "FournisseurConsommateur". The provider
        /// passes an IPartageEditSelection carrying the selection code and the period.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Editions.IPartageEditSelection c)
        {
            // Reset branch: empties the stored filters and their text boxes, drops the cached rows
            // and hides the total labels. The grid itself is only rebound by the call that
            // follows.
            if (this.ClearData)
            {
                FilterProject = "";
                FilterCoordinator = "";
                FilterEducator = "";
                FilterEvent = "";
                FilterNbV0 = "";

                TxtFilterProject.Text = FilterProject;
                TxtFilterCoordinator.Text = FilterCoordinator;
                TxtFilterEducator.Text = FilterEducator;
                TxtFilterEvent.Text = FilterEvent;
                TxtFilterNbVisite.Text = FilterNbV0;
                EditionData.Rows.Clear();

                this.ClearData = false;
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
            }
            // Only the first consumption copies the code and period from c and queries the data.
            // After that, every call just rebinds the cached table, so later values of c are not
            // read until IsExecuted is reset.
            if (false == IsExecuted)
            {
                IsExecuted = true;
                SelectionCode = c.SelectionCode;
                BeginPeriod = c.BeginPeriod;
                EndPeriod = c.EndPeriod;
                FilterGVEdition();
            }
            else
                FillGVEdition();
        }
        #endregion


        #region OnPageLoad
        /// <summary>
        /// Runs on every load, postbacks included, and applies Commun.AddSurvol to each of the
        /// twelve image buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Column indices 0 to 4 follow the grid's column order. LstFilter reads the same headers
        /// back by index, so reordering columns changes both places.
        /// </summary>
        private void InitializeGlobalisation()
        {
            this.LblTotalNbV0.Text = Resources.Editions.LblTotalNbEvent;

            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;

            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblEducator;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblEvent;
            GVEdition.Columns[4].HeaderText = Resources.Editions.LblNbEvent;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }
        /// <summary>
        /// The page size and localized texts are set only on the first request. Postbacks and
        /// callbacks rely on the grid keeping them.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                // The parameter value is read as a string. Convert.ToInt32 throws FormatException
                // if it is not an integer.
                GVEdition.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                InitializeGlobalisation();
                if (false == IsExecuted)
                    FilterGVEdition();

                else
                    FillGVEdition();
            }
        }
        #endregion

        #region OnPaint

        /// <summary>
        /// Binds the session table. UpdateAfterCallBack makes Anthem send the re-rendered grid back
        /// in the callback response.
        /// </summary>
        public void BindData()
        {
            this.GVEdition.DataSource = EditionData;
            this.GVEdition.DataBind();
            this.GVEdition.UpdateAfterCallBack = true;
        }
        
        /// <summary>
        /// Rebinds, restores the row index saved in session, then writes the page status. An empty
        /// grid has PageIndex 0 and PageCount 0 and shows "Page : 0 / 0". With rows, the first of
        /// three pages shows "Page : 1 / 3".
        /// </summary>
        public void FillGVEdition()
        {
            BindData();
            // Reuses the index stored by the last InitializeSession call, so the highlighted row
            // survives a plain rebind.
            InitializeSession((int)Session["StatistiqueByEventTypeCurrentIndex"]);
            if (GVEdition.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();

            Objects.Commun.Commun.ShowScroll(GVEdition, Unit.Pixel(976), this.PnlFilter, TxtFilterNbVisite, Unit.Pixel(155), 16);

            FillLblCurrentItem();
        }
        #endregion

        #region Event Control
        /// <summary>
        /// Only this filter button has a handler here. It rebuilds the filter from all five boxes,
        /// not just the one next to it.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }

        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }
        /// <summary>
        /// One direction key is shared by every column and flips on each sort event. From an empty
        /// session the first click stores "asc", then flips it, so the first sort is descending.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (null == Session["RefSortDirection"])
                Session["RefSortDirection"] = "asc";

            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            Session["SortExpression"] = e.SortExpression;

            DataView dv = EditionData.DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            // The sorted view is materialized back into EditionData. Paging, navigation and export
            // then see the sorted order, and InitializeSession rebinds with it.
            EditionData = dv.ToTable();
            InitializeSession((int)Session["StatistiqueByEventTypeCurrentIndex"]);
        }
        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        #endregion

        /// <summary>
        /// Always reloads the full data through InitializeSessionList before filtering, so each
        /// filter applies to all rows and not to the previous result.
        /// </summary>
        private void FilterGVEdition()
        {
            InitializeSessionList();

            DataView dv = EditionData.DefaultView;

            // Starts from a condition that is always true. When every box is empty, RowFilter
            // keeps every row, and each Commun.IsEquals call builds on the string returned so far.
            string filter = "1=1";

            filter = Commun.IsEquals(TxtFilterProject, "ProjectLabel", filter);
            filter = Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", filter);
            filter = Commun.IsEquals(TxtFilterEducator, "DestinationInformation", filter);
            filter = Commun.IsEquals(TxtFilterEvent, "EventType", filter);
            // The Count column uses a separate numeric helper, IsEqualsNumber, unlike the four
            // text columns.
            filter = Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", filter);
           

            dv.RowFilter = filter;
            EditionData = dv.ToTable();
            FillGVEdition();
            // Sums only when the Count column exists, which the column-less default table does not
            // have. Summing zero rows yields DBNull, whose ToString is "", and that hides the
            // total labels below.
            if (EditionData.Columns.Contains("Count"))
                LblDataTotalNbV0.Text = EditionData.Compute("Sum(Count)", String.Empty).ToString();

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
            
            // Saves the applied filter texts so they can be restored across requests. They are
            // saved only after the grid has been refilled.
            FilterProject = TxtFilterProject.Text;
            FilterCoordinator = TxtFilterCoordinator.Text;
            FilterEducator = TxtFilterEducator.Text;
            FilterEvent = TxtFilterEvent.Text;
            FilterNbV0 = TxtFilterNbVisite.Text;
        }

        #region Export Methods

        /// <summary>
        /// Builds the row list and the filter list, passes them with the title, report path and
        /// file name to Edition.InitDataExport, and stores the grid in Session["GridView"]. The
        /// export-options popup opens through client-side script only when at least one row exists.
        /// Otherwise an alert is shown.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<Objects.Editions.EditionData> lstData = ListEdition();
            List<Objects.Editions.EditionFilter> lstfilter = LstFilter();

            Objects.Editions.Edition.InitDataExport(GetTitle(), lstData, lstfilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVEdition;
            if(lstData.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temporary files first, then appends the page title text found two
        /// characters after its last ':'. A title "Editions : Stats" gives "Stats", so the name is
        /// the user name, "_" and "Stats". With no ':', the index is -1 and only the first
        /// character is dropped.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

		/// <summary>
		/// Maps the report file under the site path stored in Session["SitePath"] to a physical
		/// server path.
		/// </summary>
		private string GetPath()
        {
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/StatistiqueByEventType.rpt");
        }

        /// <summary>
        /// The title label is looked up in the SIMEDITION references with a key made of the
        /// STATISTIQUEBYEVENTSTREAT constant followed by "01".
        /// </summary>
        private string GetTitle()
        {

            string key = Objects.Commun.Commun.STATISTIQUEBYEVENTSTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", key, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// The first entries come in label/value order: selection label, then its text, begin
        /// label, then date, end label, then date. The user's InterveningName comes next, then one
        /// entry per grid column pairing its header with the current filter box text. A period
        /// still at its default is exported as an empty string.
        /// </summary>
        private List<Objects.Editions.EditionFilter> LstFilter()
        {
            Objects.Users.User objUser = BLL.UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
            
            System.Collections.Generic.List<Objects.Editions.EditionFilter> lstFilter = new System.Collections.Generic.List<Objects.Editions.EditionFilter>();

            lstFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblPredefinieSelection, "", Objects.Editions.ExportDataType.String, false));
            lstFilter.Add(new Objects.Editions.EditionFilter(Objesh.SelectionLabel, "", Objects.Editions.ExportDataType.String, false));
            lstFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblBeginPeriode, "", Objects.Editions.ExportDataType.String, false));

            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
                lstFilter.Add(new Objects.Editions.EditionFilter(BeginPeriod.ToShortDateString(), "", Objects.Editions.ExportDataType.String, false));
            else
                lstFilter.Add(new Objects.Editions.EditionFilter("", "", Objects.Editions.ExportDataType.String, false));

            lstFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblEndingPeriode, "", Objects.Editions.ExportDataType.String, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
                lstFilter.Add(new Objects.Editions.EditionFilter(EndPeriod.ToShortDateString(), "", Objects.Editions.ExportDataType.String, false));
            else
                lstFilter.Add(new Objects.Editions.EditionFilter("", "", Objects.Editions.ExportDataType.String, false));

            lstFilter.Add(new Objects.Editions.EditionFilter(objUser.InterveningName, "", Objects.Editions.ExportDataType.String, false));

            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterEducator.Text));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterEvent.Text));
            // Only the count filter is given the Number type. The other column filters use the
            // constructor without a type argument.
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[4].HeaderText, TxtFilterNbVisite.Text, Objects.Editions.ExportDataType.Number));
            return lstFilter;
        }

        /// <summary>
        /// Maps every row of EditionData, so the export takes all filtered rows across pages, not
        /// only the visible page. Count is copied both as text in DataField5 and as an integer in
        /// IntDataField1, and the profile theme travels in DataField10.
        /// </summary>
        public List<Objects.Editions.EditionData> ListEdition()
        {
            System.Collections.Generic.List<Objects.Editions.EditionData> lstData = new System.Collections.Generic.List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData objData;

            foreach (DataRow row in EditionData.Rows)
            {
                objData = new Objects.Editions.EditionData();                
                objData.DataField1 = row["ProjectLabel"].ToString();
                objData.DataField2 = row["InitialSourceInformation"].ToString();
                objData.DataField3 = row["DestinationInformation"].ToString();
                objData.DataField4 = row["EventType"].ToString();
                objData.DataField5 = row["Count"].ToString();
                objData.IntDataField1 = Convert.ToInt32(row["Count"]);
                objData.DataField10 = Profile.Theme;
                lstData.Add(objData);
            }            
            return lstData;
        }
        #endregion
        
        #region Method
        /// <summary>
        /// Clamps the requested row to 0 when it is past the rows of the page currently bound. For
        /// example, index 7 with 5 rows on the page selects row 0. The saved page index is applied
        /// only while it is below PageCount; otherwise the grid's current page is written back to
        /// session. The rebind that follows makes the new PageIndex take effect.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= GVEdition.Rows.Count)
                value = 0;

            GVEdition.SelectedIndex = value;
            Session["StatistiqueByEventTypeCurrentIndex"] = value;

            if ((int)Session["StatistiqueByEventTypeCurrentPageIndex"] < GVEdition.PageCount)
                GVEdition.PageIndex = (int)Session["StatistiqueByEventTypeCurrentPageIndex"];
            else
                Session["StatistiqueByEventTypeCurrentPageIndex"] = GVEdition.PageIndex;

            BindData();
            FillLblCurrentItem();
        }
        private void InitializeSessionList()
        {
            // Rebuilds the header when it has no selection type code, so the query below has
            // values to use.
            if (String.IsNullOrEmpty(Objesh.SelectionTypeCode))
                   Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);

            // EditionNumTreat is passed as both of the first two arguments, and the period comes
            // from the values stored by Consommation.
            EditionData = BLL.EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", Objesh.GetRequestEvents(), "", "", BeginPeriod, EndPeriod, Profile.Culture);
        }

        /// <summary>
        /// Both filter-label getters return an empty string, which is what InitDataExport receives
        /// for them.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }
        #endregion

        #region fleches de directeion
        /// <summary>
        /// Page index 0 leaves the first page in place. Otherwise the saved index steps back one,
        /// and FillPageGrid selects the first row of that page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["StatistiqueByEventTypeCurrentPageIndex"] != 0)
            {
                Session["StatistiqueByEventTypeCurrentPageIndex"] = (int)Session["StatistiqueByEventTypeCurrentPageIndex"] - 1;
                FillPageGrid();
            }

        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the last page. With no rows, PageCount - 1 is -1, so the index still rises
            // to 1, and InitializeSession then resets it to the grid's own PageIndex because 1 is
            // not below 0.
            if ((int)Session["StatistiqueByEventTypeCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["StatistiqueByEventTypeCurrentPageIndex"] = (int)Session["StatistiqueByEventTypeCurrentPageIndex"] + 1;
                FillPageGrid();

            }
        }

        /// <summary>
        /// Jumps straight to page 0 and selects its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["StatistiqueByEventTypeCurrentPageIndex"] = 0;
            FillPageGrid();


        }
        /// <summary>
        /// Moves the selection up within the current page only. Nothing happens on row 0 or when no
        /// row is selected (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
                InitializeSession(GVEdition.SelectedIndex - 1);

        }
        /// <summary>
        /// Moves the selection down within the current page. On the last bound row the condition is
        /// false and nothing happens.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
                InitializeSession(GVEdition.SelectedIndex + 1);


        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {

            // Does nothing when already on the last page. Otherwise it jumps to PageCount - 1 and
            // selects that page's first row.
            if ((int)Session["StatistiqueByEventTypeCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["StatistiqueByEventTypeCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();


            }

        }

        /// <summary>
        /// Used by the page buttons after they change the saved page index. InitializeSession(0)
        /// applies that page and selects its first row, then the status label is written the same
        /// way as in FillGVEdition.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVEdition.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();

            FillLblCurrentItem();

        }

        /// <summary>
        /// Shows the value from Commun.GetIndex for the selected row plus one, over the row count
        /// of the whole EditionData table rather than the current page. For example, "3 / 42" when
        /// GetIndex returns 2 and 42 rows passed the filter. An empty grid shows "0 / 0".
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVEdition.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + EditionData.Rows.Count; 
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";

        }
        #endregion
    }
}
