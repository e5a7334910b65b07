/*
 * Shows a paged, filterable and sortable grid of project, coordinator, educator and count rows,
 * with the sum of the count column, and exports those rows. The result table, the filter texts,
 * the selection header, the period, two state flags and the selected row and page index all live
 * in Session, so they survive callbacks. A connected provider web part calls Consommation. On the
 * first call after a reset, or on a first request with the flag unset, FilterGVEdition reloads the
 * table through EditionManager and filters it with a DataView; otherwise FillGVEdition rebinds the
 * cached table. Paging and row buttons move the stored indexes and rebind through
 * InitializeSession.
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
using BLL;
using Objects.Editions;
using Objects.Commun;

namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Editions_Controls_NbInclusionPatient : System.Web.UI.UserControl
    {
        #region Contrôles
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
        protected Anthem.Label LblTotalNbV0;
        protected Anthem.Label LblDataTotalNbV0;
        protected Anthem.Panel PnlMenuEditionDetail;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterCoordinator;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterEducator;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterNbVisite;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;
        #endregion

        #region Variables
        #region Session
        /// <summary>
        /// Session-backed flag. When it is true, the next Consommation call empties the filters and
        /// the cached rows and resets the flag. The getter stores false when the key is missing, so
        /// later reads find a value.
        /// </summary>
        public bool ClearData
        {
            get
            {
                if (Session["ClearData"] != null)
                    return (bool)Session["ClearData"];
                else
                {
                    Session["ClearData"] = false;
                    return (bool)Session["ClearData"];
                }
            }
            set
            {
                Session["ClearData"] = value;
            }
        }
        /// <summary>
        /// Session flag that picks between reloading from the data source (false) and rebinding the
        /// cached table (true). Consommation sets it to true before its first load.
        /// </summary>
        public bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null)
                    return (bool)Session["IsExecuted"];
                else
                {
                    Session["IsExecuted"] = false;
                    return (bool)Session["IsExecuted"];
                }
            }
            set
            {
                Session["IsExecuted"] = value;
            }
        }

        /// <summary>
        /// Cached result table shared across callbacks. The getter stores an empty table named
        /// EditionData when the key is missing, so readers never get null from it. Filtering and
        /// sorting replace the whole table through the setter.
        /// </summary>
        public DataTable EditionData
        {
            get
            {
                if (Session["C_EditionData0501"] != null)
                    return (DataTable)Session["C_EditionData0501"];
                else
                {
                    Session["C_EditionData0501"] = new DataTable("EditionData");
                    return (DataTable)Session["C_EditionData0501"];
                }
            }
            set
            {
                Session["C_EditionData0501"] = value;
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
                // Objesh is rebuilt only when a different value replaces a stored one. For
                // example, with "A" stored, setting "B" rebuilds it, and setting "B" again does
                // nothing. A first assignment leaves Objesh to be built lazily by its own getter.
                if (Session["EditionNumTreat"] != null)
                {
                    if (Session["EditionNumTreat"].ToString() != value)
                    {
                        Session["Objesh"] = new EditSelectionHeader("SelectionCode", value, this.SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                    }
                }
                Session["EditionNumTreat"] = value;
            }
        }

        /// <summary>
        /// Selection header built lazily from EditionNumTreat, SelectionCode, the user name and the
        /// profile culture, then cached. A later change to SelectionCode alone does not reach it
        /// unless it is rebuilt here, in the EditionNumTreat setter or in InitializeSessionList.
        /// </summary>
        public EditSelectionHeader Objesh
        {
            get
            {
                if (Session["Objesh"] != null)
                    return (EditSelectionHeader)Session["Objesh"];
                else
                {
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", this.EditionNumTreat, this.SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                    return (EditSelectionHeader)Session["Objesh"];
                }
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
                    return (DateTime)Session["C_BeginPeriod"];
                else
                {
                    // The default stored on first read is a sentinel. LstFilter compares
                    // BeginPeriod against the same parsed string and prints an empty begin date
                    // when they match.
                    Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                    return (DateTime)Session["C_BeginPeriod"];
                }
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
                    return (DateTime)Session["C_EndPeriod"];
                else
                {
                    // Sentinel end date. LstFilter compares against the same string and prints an
                    // empty end date for it.
                    Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                    return (DateTime)Session["C_EndPeriod"];
                }
            }
            set
            {
                Session["C_EndPeriod"] = value;
            }
        }

        /// <summary>
        /// This and the next three properties keep session copies of the filter box texts.
        /// FilterGVEdition writes them after each load, and Consommation clears them on reset.
        /// </summary>
        public string FilterProject
        {
            get
            {
                if (Session["0501FilterProject"] != null)
                    return Session["0501FilterProject"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0501FilterProject"] = value;
            }
        }

        public string FilterEducator
        {
            get
            {
                if (Session["0501FilterEducator"] != null)
                    return Session["0501FilterEducator"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0501FilterEducator"] = value;
            }
        }

        public string FilterCoordinator
        {
            get
            {
                if (Session["0501FilterCoordinator"] != null)
                    return Session["0501FilterCoordinator"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0501FilterCoordinator"] = value;
            }
        }

        public string FilterNbV0
        {
            get
            {
                if (Session["0501FilterNbV0"] != null)
                    return Session["0501FilterNbV0"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0501FilterNbV0"] = value;
            }
        }
        #endregion

        #endregion

        #region Consommer

        /// <summary>
        /// Entry point of the web part connection, receiving the provider's selection code and
        /// period.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            // A reset clears both the session copies and the visible boxes. Otherwise the next
            // FilterGVEdition would still read the old box texts.
            if (ClearData == true)
            {
                this.FilterProject = "";
                this.FilterCoordinator = "";
                this.FilterEducator = "";
                this.FilterNbV0 = "";
                TxtFilterProject.Text = this.FilterProject;
                TxtFilterCoordinator.Text = this.FilterCoordinator;
                TxtFilterEducator.Text = this.FilterEducator;
                TxtFilterNbVisite.Text = this.FilterNbV0;
                // Rows are cleared in place, so the cached table keeps its columns.
                this.EditionData.Rows.Clear();

                ClearData = false;
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
            }

            // Only the first call after a reset takes the provider's selection and period and
            // reloads. Later calls rebind the cached table, so a sort or filter done since then is
            // kept.
            if (IsExecuted == false)
            {
                IsExecuted = true;
                this.SelectionCode = c.SelectionCode;
                this.BeginPeriod = c.BeginPeriod;
                this.EndPeriod = c.EndPeriod;
                FilterGVEdition();
            }
            else
            {
                FillGVEdition();
            }
        }
        #endregion

        #region Evénements

        /// <summary>
        /// Applies Commun.AddSurvol to each image button. It runs on every Page_Load, callbacks
        /// included.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        #region Globalisation
        /// <summary>
        /// The column indexes 0 to 3 must match the grid's column order, because LstFilter reuses
        /// these header texts as export labels.
        /// </summary>
        private void InitializeGlobalisation()
        {
            LblTotalNbV0.Text = Resources.Editions.LblTotalNbInclusionV0;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblEducator;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblNbInclusionV0;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }
        #endregion

        /// <summary>
        /// Typed view of the request profile. Its Culture and Theme feed the data and reference
        /// lookups, the row attributes and the export rows.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return ((ProfileCommon)(this.Context.Profile)); }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return ((ASP.global_asax)(this.Context.ApplicationInstance)); }
        }

        /// <summary>
        /// Only the first request sets the page size, the texts and the data. Callbacks rely on the
        /// grid's own state and on the event handlers below.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                this.GVEdition.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                InitializeGlobalisation();
                if (IsExecuted == false)
                {
                    FilterGVEdition();
                }
                else
                {
                    FillGVEdition();
                }
            }
        }
        #endregion

        #region Méthodes

        /// <summary>
        /// Binds the grid to the session table and sets UpdateAfterCallBack so the grid is sent
        /// back in the callback response.
        /// </summary>
        public void BindData()
        {
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            GVEdition.UpdateAfterCallBack = true;

        }

        /// <summary>
        /// Rebinds, restores the stored selected row and page, then writes the page status and the
        /// current-item label.
        /// </summary>
        public void FillGVEdition()
        {
            BindData();
            InitializeSession((int)Session["NbInclusionPatientCurrentIndex"]);
            // An empty grid shows the zero-based PageIndex, for example "Page : 0 / 0". Otherwise
            // the page is shown one-based, so PageIndex 1 of 3 reads "2 / 3".
            if (this.GVEdition.Rows.Count == 0)
                this.LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            else
                this.LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            Objects.Commun.Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterNbVisite, Unit.Pixel(100), 16);
            FillLblCurrentItem();
        }

        /// <summary>
        /// Reloads from the data source and reapplies all four filter boxes, not just the project
        /// box.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }

        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// One direction toggle is shared by every column and kept in Session. When it is unset it
        /// starts at "asc" and is flipped at once, so the first sort on any column is descending,
        /// and each later click reverses it.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null) Session["RefSortDirection"] = "asc";

            if (Session["RefSortDirection"].ToString().Equals("asc")) Session["RefSortDirection"] = "desc";
            else Session["RefSortDirection"] = "asc";

            Session["SortExpression"] = e.SortExpression;

            // ToTable copies the rows in sorted order into a new table. That order then persists
            // in Session and carries into the export.
            DataView dv = EditionData.DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            EditionData = dv.ToTable();

            // InitializeSession clamps the selection, reapplies the stored page and rebinds, so
            // the new order appears.
            InitializeSession((int)Session["NbInclusionPatientCurrentIndex"]);
        }

        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // The requested row goes through InitializeSession, which resets an out-of-range index
            // to 0 and rebinds.
            InitializeSession(e.NewSelectedIndex);
        }

        private void FilterGVEdition()
        {
            // The table is always refetched first, so the filters act on fresh data and not on the
            // result of an earlier filter.
            InitializeSessionList();
            DataView dv = EditionData.DefaultView;
            // "1=1" is a neutral seed. Each Commun helper receives the expression built so far and
            // returns it, possibly extended with a condition from its text box on the named
            // column.
            string Filter = "1=1";

            Filter = Objects.Commun.Commun.IsEquals(TxtFilterProject, "ProjectLabel", Filter);
            Filter = Objects.Commun.Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", Filter);
            Filter = Objects.Commun.Commun.IsEquals(TxtFilterEducator, "DestinationInformation", Filter);
            Filter = Objects.Commun.Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", Filter);

            dv.RowFilter = Filter;

            // Only the filtered rows are kept, so later sorting, the total and the export all see
            // the filtered set.
            EditionData = dv.ToTable();

            this.FillGVEdition();

            // The column check covers an empty table with no columns. Sum over rows with counts 3
            // and 5 gives "8". With zero rows Compute returns DBNull, whose text is "", and the
            // block below then hides both total labels.
            if (EditionData.Columns.Contains("Count"))
                this.LblDataTotalNbV0.Text = this.EditionData.Compute("Sum(Count)", string.Empty).ToString();

            if (this.LblDataTotalNbV0.Text != "")
            {
                this.LblDataTotalNbV0.Visible = true;
                this.LblTotalNbV0.Visible = true;
            }
            else
            {
                this.LblDataTotalNbV0.Visible = false;
                this.LblTotalNbV0.Visible = false;
            }

            // The box texts are saved to Session only after the data has been loaded and filtered.
            this.FilterProject = TxtFilterProject.Text;
            this.FilterCoordinator = TxtFilterCoordinator.Text;
            this.FilterEducator = TxtFilterEducator.Text;
            this.FilterNbV0 = TxtFilterNbVisite.Text;
        }

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // The row list comes from the current session table, so the export follows the active
            // filter and sort.
            List<EditionData> LstData = this.ListEdition();

            List<EditionFilter> LstFil = LstFilter();

            Objects.Editions.Edition.InitDataExport(this.GetTitle(), LstData, LstFil, this.GetPath(), this.GetFilterLabel(), this.GetFilterLabelForPDF(), this.GetFileName());

            // The grid object is stored in Session for use beyond this control.
            Session["GridView"] = GVEdition;
            // Si la liste n'est pas vide
            if (LstData.Count != 0)
            {
                // The popup path is built from the SitePath session value. string.Format receives
                // no placeholders here.
                Anthem.Manager.AddScriptForClientSideEval(
                    string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option',"
                + "'left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Calls Commun.ClearTemp for the user, then takes the page title text after the last
        /// colon, skipping two characters. A title "X : Inclusions" gives "user_Inclusions". With
        /// no colon, LastIndexOf returns -1, so the first character is dropped.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps the report file under the site folder named by the SitePath session value.
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/NbInclusionPatient.rpt");
        }

        private string GetTitle()
        {
            // The reference key is a shared constant followed by "01". It is resolved to a label
            // for the user's culture.
            string KeyCode = Objects.Commun.Commun.NBINCLUSIONPATIENTSTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", KeyCode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Builds the header entries for the export in a fixed order, each caption followed by its
        /// value. The order runs: selection caption, selection label, begin caption and date, end
        /// caption and date, then the user's InterveningName.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            Objects.Users.User NewLaboratory = UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
            List<EditionFilter> LstFil = new List<EditionFilter>();
            LstFil.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.String, false));
            LstFil.Add(new EditionFilter(this.Objesh.SelectionLabel, "", ExportDataType.String, false));
            LstFil.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.String, false));
            // A period still at its sentinel default is exported as an empty string instead of a
            // date.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
                LstFil.Add(new EditionFilter(this.BeginPeriod.ToShortDateString(), "", ExportDataType.String, false));
            else
                LstFil.Add(new EditionFilter("", "", ExportDataType.String, false));
            LstFil.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.String, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
                LstFil.Add(new EditionFilter(this.EndPeriod.ToShortDateString(), "", ExportDataType.String, false));
            else
                LstFil.Add(new EditionFilter("", "", ExportDataType.String, false));
            LstFil.Add(new EditionFilter(NewLaboratory.InterveningName, "", ExportDataType.String, false));
            // Each grid column header is paired with its filter box text. The count filter is
            // typed as Integer, matching the numeric comparison used when filtering.
            LstFil.Add(new EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            LstFil.Add(new EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));
            LstFil.Add(new EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterEducator.Text));
            LstFil.Add(new EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterNbVisite.Text, ExportDataType.Integer));

            return LstFil;
        }

         /// <summary>
         /// Maps each row of the session table to an EditionData, in table order. Count is copied
         /// both as text and through Convert.ToInt32, so every row needs a numeric, non-null Count.
         /// The profile theme is repeated on every row.
         /// </summary>
         public List<EditionData> ListEdition()
        {
            List<EditionData> LstData = new List<EditionData>();

            foreach (DataRow ProcessRow in EditionData.Rows)
            {
                EditionData CurrentData = new EditionData();
                CurrentData.DataField1 = ProcessRow["ProjectLabel"].ToString();
                CurrentData.DataField2 = ProcessRow["InitialSourceInformation"].ToString();
                CurrentData.DataField3 = ProcessRow["DestinationInformation"].ToString();
                CurrentData.DataField4 = ProcessRow["Count"].ToString();
                CurrentData.IntDataField1 = Convert.ToInt32(ProcessRow["Count"]);
                CurrentData.DataField10 = Profile.Theme;
                LstData.Add(CurrentData);
            }

            return LstData;
        }

        #region Indexes

        /// <summary>
        /// Sets the selected row and the page from session state, then rebinds so a page change
        /// takes effect.
        /// </summary>
        private void InitializeSession(int value)
        {
            // Clamps the index against the rows on the current page. With 5 rows shown, 7 becomes
            // 0.
            if (value >= GVEdition.Rows.Count)
                value = 0;

            GVEdition.SelectedIndex = value;
            Session["NbInclusionPatientCurrentIndex"] = value;

            // The stored page is applied only when it lies between 0 and PageCount - 1. Otherwise
            // Session takes the grid's current PageIndex, which keeps the two in step.
            if ((int)Session["NbInclusionPatientCurrentPageIndex"] >= 0 && (int)Session["NbInclusionPatientCurrentPageIndex"] < GVEdition.PageCount)
                GVEdition.PageIndex = (int)Session["NbInclusionPatientCurrentPageIndex"];
            else
                Session["NbInclusionPatientCurrentPageIndex"] = GVEdition.PageIndex;

            BindData();
            FillLblCurrentItem();
        }

        private void InitializeSessionList()
        {
            // A header with no selection type code is rebuilt from the current EditionNumTreat and
            // SelectionCode before the fetch.
            if (string.IsNullOrEmpty(this.Objesh.SelectionTypeCode))
                Session["Objesh"] = new EditSelectionHeader("SelectionCode", this.EditionNumTreat, this.SelectionCode, this.Page.User.Identity.Name, Profile.Culture);

            // EditionNumTreat is passed twice. The header's code, type and creator, the period and
            // the culture choose the rows.
            EditionData = EditionManager.EditionDataList(
                this.EditionNumTreat, this.EditionNumTreat, this.Objesh.SelectionCode, this.Objesh.SelectionTypeCode, this.Objesh.CreatedBy,
                "", "", "", "", "", "", this.BeginPeriod, this.EndPeriod, Profile.Culture);
        }

        /// <summary>
        /// Both filter-label methods return empty text, which InitDataExport receives as its two
        /// label arguments.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        /// <summary>
        /// Steps the stored page back one unless it is already the first page. FillPageGrid then
        /// applies it and selects the first row.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["NbInclusionPatientCurrentPageIndex"] != 0)
            {
                Session["NbInclusionPatientCurrentPageIndex"] = (int)Session["NbInclusionPatientCurrentPageIndex"] - 1;
                this.FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Advances the stored page unless it is the last one, measured against the grid's
            // current PageCount.
            if ((int)Session["NbInclusionPatientCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["NbInclusionPatientCurrentPageIndex"] = (int)Session["NbInclusionPatientCurrentPageIndex"] + 1;
                this.FillPageGrid();
            }
        }

        /// <summary>
        /// Jumps to the first page unconditionally and selects its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["NbInclusionPatientCurrentPageIndex"] = 0;
            this.FillPageGrid();
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection up one row within the current page only. Nothing happens on the
            // first row or when nothing is selected.
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
                InitializeSession(GVEdition.SelectedIndex - 1);

        }
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection down one row on the current page. When nothing is selected, -1 +
            // 1 selects the first row. On the last row nothing happens.
            if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
                InitializeSession(GVEdition.SelectedIndex + 1);

        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page unless the stored page is already there.
            if ((int)Session["NbInclusionPatientCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["NbInclusionPatientCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }

        private void FillPageGrid()
        {
            // Selecting row 0 also makes InitializeSession apply the stored page index and rebind,
            // before the status text is computed.
            InitializeSession(0);
            if (this.GVEdition.Rows.Count == 0)
                this.LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            else
                this.LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();

            FillLblCurrentItem();
        }

        private void FillLblCurrentItem()
        {
            // Shows the value from Commun.GetIndex for the selected row plus one, over the total
            // row count of the session table across all pages. An empty page shows "0 / 0".
            if (GVEdition.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + (this.EditionData.Rows.Count);
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }
        #endregion

        #endregion
    }
}
