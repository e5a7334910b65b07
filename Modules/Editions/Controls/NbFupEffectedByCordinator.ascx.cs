/*
 * Shows a paged, sortable, filterable grid of edition rows (project, initial source information,
 * source information, follow-up label and count) and exports them to a report. Almost all state
 * lives in Session so it survives Anthem callbacks and reloads: the loaded DataTable, filter
 * texts, selection code, period, the current page and row indices, and the IsExecuted and
 * ClearData flags. The first Consommation call, or the first Page_Load while IsExecuted is false,
 * runs FilterGVEdition. That reloads data through EditionManager, applies the filter text boxes as
 * a RowFilter, caches the filtered copy and binds it. Later requests only rebind the cached table,
 * while the navigation buttons move the session indices and rebind through InitializeSession.
 */
namespace Modules.Editions.Controls
{
    using System.Collections.Generic;
    using System.Data;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using ASP;
    using Anthem;
    using AnthemExtensions;
    using BLL;
    using Objects;
    using Objects.Commun;
    using Objects.Editions;
    using Objects.Users;
    using Resources;
    using System;


    /// <summary>
    /// The class keeps no state in instance fields beyond its controls. Every property reads and
    /// writes Session, so values outlive each request, and the session keys are the shared contract
    /// between its methods.
    /// </summary>
    public class Modules_Editions_Controls_NbFupEffectedByCordinator : System.Web.UI.UserControl
    {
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
        protected AnthemExtensions.FilterTextBox TxtFilterSourceInformation;
        protected Anthem.ImageButton ImgBtnFilterSI;
        protected AnthemExtensions.FilterTextBox TxtFilterVisite;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterNbVisite;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;

        /// <summary>
        /// Profile.Culture is passed to every data and label lookup, and Profile.Theme is used for
        /// row styling and the export rows.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected global_asax ApplicationInstance
        {
            get { return (global_asax)this.Context.ApplicationInstance; }
        }
        //suppression des données quand l'utilisateur tape sur "Effacer"
        public bool ClearData
        {
            // A missing key is stored as false before it is returned, so the getter never fails
            // the unboxing cast. When it reads true, Consommation empties the filters and cached
            // rows and then sets it back to false.
            get
            {
                if (Session["ClearData"] != null)
                {
                    return (bool)Session["ClearData"];
                }
                Session["ClearData"] = false;
                return (bool)Session["ClearData"];
            }
            set
            {
                Session["ClearData"] = value;
            }
        }
        /// <summary>
        /// Decides whether the next Consommation or first Page_Load queries the database (false) or
        /// only rebinds the cached table (true). Consommation sets it to true before loading, and
        /// Page_Load never changes it.
        /// </summary>
        public bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null)
                {
                    return (bool)Session["IsExecuted"];
                }
                Session["IsExecuted"] = false;
                return (bool)Session["IsExecuted"];
            }
            set
            {
                Session["IsExecuted"] = value;
            }
        }
        public DataTable EditionData
        {
            // The first read stores an empty table with no columns. ListEdition then yields an
            // empty list, and the Columns.Contains("Count") check in FilterGVEdition skips the
            // sum. Sorting and filtering replace this table with a ToTable copy instead of
            // changing it in place.
            get
            {
                if (Session["C_EditionData0512"] != null)
                {
                    return (DataTable)Session["C_EditionData0512"];
                }
                Session["C_EditionData0512"] = new DataTable("EditionData");
                return (DataTable)Session["C_EditionData0512"];
            }
            set
            {
                Session["C_EditionData0512"] = value;
            }
        }
        public string EditionNumTreat
        {
            // Returns an empty string when the key is unset. The setter rebuilds Objesh only when
            // a value already exists and differs from the new one. A first assignment leaves
            // Objesh to be built lazily by its getter.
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
                if (Session["EditionNumTreat"] != null && Session["EditionNumTreat"].ToString() != value)
                {
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", value, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                }
                Session["EditionNumTreat"] = value;
            }
        }

        public EditSelectionHeader Objesh
        {
            // Built once from EditionNumTreat, SelectionCode, the user name and the culture, then
            // cached. Later changes to SelectionCode do not reach it unless it is replaced, which
            // InitializeSessionList does only while its SelectionTypeCode is empty.
            get
            {
                if (Session["Objesh"] != null)
                {
                    return (EditSelectionHeader)Session["Objesh"];
                }
                Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                return (EditSelectionHeader)Session["Objesh"];
            }
            set
            {
                Session["Objesh"] = value;
            }
        }

        public string SelectionCode
        {
            // Consommation copies this from the connection provider on its first run only.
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

   

        public DateTime BeginPeriod
        {
            // The default is parsed from the same literal that LstFilter compares against, so an
            // unchanged begin date exports as a blank value. Day-first and month-first cultures
            // read "01/01" the same way.
            get
            {
                if (Session["C_BeginPeriod"] != null)
                {
                    return (DateTime)Session["C_BeginPeriod"];
                }
                Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                return (DateTime)Session["C_BeginPeriod"];
            }
            set { Session["C_BeginPeriod"] = value; }
        }

        public DateTime EndPeriod
        {
            // Works like BeginPeriod. LstFilter treats an end date equal to this parsed literal as
            // "no end date" and exports a blank.
            get
            {
                if (Session["C_EndPeriod"] != null)
                {
                    return (DateTime)Session["C_EndPeriod"];
                }
                Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                return (DateTime)Session["C_EndPeriod"];
            }
            set { Session["C_EndPeriod"] = value; }
        }

        public string FilterProject
        {
            // Each filter property returns an empty string when its key is absent. FilterGVEdition
            // saves the project, coordinator, visit and count texts after filtering, and
            // Consommation writes them back into the text boxes.
            get
            {
                if (Session["0512FilterProject"] != null)
                {
                    return Session["0512FilterProject"].ToString();
                }
                return "";
            }
            set { Session["0512FilterProject"] = value; }
        }

        public string FilterEducator
        {
            get
            {
                if (Session["0512FilterEducator"] != null)
                {
                    return Session["0512FilterEducator"].ToString();
                }
                return "";
            }
            set { Session["0512FilterEducator"] = value; }
        }

        public string FilterCoordinator
        {
            get
            {
                if (Session["0512FilterCoordinator"] != null)
                {
                    return Session["0512FilterCoordinator"].ToString();
                }
                return "";
            }
            set { Session["0512FilterCoordinator"] = value; }
        }


        public string FilterDoctor
        {
            get
            {
                if (Session["0503FilterDoctor"] != null)
                {
                    return Session["0503FilterDoctor"].ToString();
                }
                return "";
            }
            set { Session["0503FilterDoctor"] = value; }
        }

        public string FilterVisite
        {
            get
            {
                if (Session["0503FilterVisite"] != null)
                {
                    return Session["0503FilterVisite"].ToString();
                }
                return "";
            }
            set { Session["0503FilterVisite"] = value; }
        }

        public string FilterVisiteType
        {
            get
            {
                if (Session["0503FilterVisiteType"] != null)
                {
                    return Session["0503FilterVisiteType"].ToString();
                }
                return "";
            }
            set { Session["0503FilterVisiteType"] = value; }
        }

        public string FilterNbV0
        {
            get
            {
                if (Session["0503FilterNbV0"] != null)
                {
                    return Session["0503FilterNbV0"].ToString();
                }
                return "";
            }
            set { Session["0503FilterNbV0"] = value; }
        }

        #region Connexion et consommation

        /// <summary>
        /// Consumer endpoint of the web-part connection named "FournisseurConsommateur". It
        /// receives the provider's selection code and period, but it uses them only when IsExecuted
        /// is false. Every other call just rebinds the cached rows.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            //suppression des données quand l'utilisateur tape sur "Effacer"
            if (ClearData)
            {
                FilterProject = "";
                FilterCoordinator = "";
                FilterEducator = "";
                FilterDoctor = "";
                FilterVisite = "";
                FilterVisiteType = "";
                FilterNbV0 = "";
                // Clearing rows rather than replacing the table keeps its columns, so the grid
                // rebinds as empty with the same schema.
                EditionData.Rows.Clear();
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
                ClearData = false;
            }
            // The text boxes must be restored before FilterGVEdition runs, because that method
            // reads the boxes, not the session values. Restoring first makes previously applied
            // filters apply again.
            TxtFilterProject.Text = FilterProject;
            TxtFilterCoordinator.Text = FilterCoordinator;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterNbVisite.Text = FilterNbV0;

            if (!IsExecuted)
            {
                // The flag is set before loading, so later calls only rebind. New provider values
                // are then ignored until IsExecuted is false again.
                IsExecuted = true;
                SelectionCode = c.SelectionCode;
                BeginPeriod = c.BeginPeriod;
                EndPeriod = c.EndPeriod;
                FilterGVEdition();
            }

            else
            {
                // Rebinds the cached, already filtered table without querying again.
                FillGVEdition();
            }
        }

        #endregion

        /// <summary>
        /// Runs on every Page_Load, postbacks included, and registers hover behaviour on each
        /// filter, navigation and export button.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter7);

            // FleshImageButton
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Runs only on the first load. LstFilter reuses these column header texts as the labels of
        /// the exported filters, so changing a header also changes the export label. Columns 0 to 4
        /// follow the same order as the fields in ListEdition.
        /// </summary>
        private void InitializeGlobalisation()
        {
            // Synthese
            LblTotalNbV0.Text = Resources.Editions.LblTotalNbVisite;

            //Legend
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;

            // Headers
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = "Exécuté par ";
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblVisite;
            GVEdition.Columns[4].HeaderText = Resources.Editions.LblNbVisite;

            // Tooltip
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }

        /// <summary>
        /// On the first request, the page size comes from the parameter with code "03". The
        /// IsExecuted branch mirrors Consommation, but it relies on the selection code and period
        /// already stored in Session.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!Page.IsPostBack)
            {
                // Convert.ToInt32 throws if the parameter value is not an integer string.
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

        public void BindData()
        {
            this.GVEdition.DataSource = this.EditionData;
            this.GVEdition.DataBind();
            // Tells Anthem to re-render the grid in the callback response, so rebinding during a
            // callback reaches the browser.
            this.GVEdition.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Binds, then restores the selected row and page through InitializeSession, so the session
        /// key for the current index must already hold an int. The status shows a 1-based page only
        /// when rows exist: with PageIndex 2 and 5 pages it reads " Page : 3 / 5", and with no rows
        /// the raw PageIndex is shown.
        /// </summary>
        public void FillGVEdition()
        {
            BindData();
            InitializeSession((int)Session["NbFupEffectedByCordinatorCurrentIndex"]);
            if (GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex + " / " + GVEdition.PageCount;
            }
            else
            {
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1) + " / " + GVEdition.PageCount;
            }
            Objects.Commun.Commun.ShowScroll(GVEdition, Unit.Pixel(666), PnlFilter, TxtFilterNbVisite, Unit.Pixel(100), 16);
            FillLblCurrentItem();
        }

        /// <summary>
        /// Filtering always reloads from the database first, so a wider filter brings back rows
        /// that an earlier filter removed.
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
        /// A single direction key is shared by all columns and toggled on each sort. Its first
        /// value, "asc", is flipped at once, so the first click sorts descending. Clicking a
        /// different column still flips the direction. The sorted ToTable copy replaces the cache,
        /// so paging, the item count and export follow the new order.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
            {
                Session["RefSortDirection"] = "asc";
            }
            if (Session["RefSortDirection"].ToString().Equals("asc"))
            {
                Session["RefSortDirection"] = "desc";
            }
            else
            {
                Session["RefSortDirection"] = "asc";
            }
            Session["SortExpression"] = e.SortExpression;

            DataView myDataView = EditionData.DefaultView;
            myDataView.Sort = e.SortExpression + " " + Session["RefSortDirection"];
            EditionData = myDataView.ToTable();

            InitializeSession((int)Session["NbFupEffectedByCordinatorCurrentIndex"]);
        }

        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Selecting a row stores its index in Session and rebinds through InitializeSession.
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Reloads the full data set, then filters it. Each helper receives the current expression
        /// and returns the next one. The seed "1=1" keeps every row, so the RowFilter stays valid
        /// when no helper adds a condition. The coordinator box filters the
        /// InitialSourceInformation column.
        /// </summary>
        private void FilterGVEdition()
        {
            InitializeSessionList();
            DataView myDataView = EditionData.DefaultView;
            String filter = "1=1";
            filter = Objects.Commun.Commun.IsEquals(TxtFilterProject, "ProjectLabel", filter);
            filter = Objects.Commun.Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", filter);
            filter = Objects.Commun.Commun.IsEquals(TxtFilterSourceInformation, "SourceInformation", filter);
            filter = Objects.Commun.Commun.IsEquals(TxtFilterVisite, "FollowupLabel", filter);
            filter = Objects.Commun.Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", filter);
            myDataView.RowFilter = filter;
            // The filtered copy becomes the cache, so sorting, paging, the item count and export
            // all see only the filtered rows.
            EditionData = myDataView.ToTable();

            FillGVEdition();

            if (EditionData.Columns.Contains("Count"))
            {
                // Sums Count over the filtered rows: counts of 3 and 5 give "8". With zero rows
                // Compute returns DBNull, whose text is empty, so both total labels are hidden
                // below.
                LblDataTotalNbV0.Text = (EditionData.Compute("Sum(Count)", string.Empty)).ToString();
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

            // Saved after filtering so that Consommation can restore these texts on a later call.
            FilterProject = TxtFilterProject.Text;
            FilterCoordinator = TxtFilterCoordinator.Text;
            FilterVisite = TxtFilterVisite.Text;
            FilterNbV0 = TxtFilterNbVisite.Text;
        }

        /// <summary>
        /// Converts the cached rows and the filter summary into export input, together with the
        /// report path and file name. It then stores the grid in Session and opens the export
        /// options window through Anthem client script. With no rows it shows an alert instead.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<EditionData> LstEdition = ListEdition();
            List<EditionFilter> LstFilter = this.LstFilter();
            Edition.InitDataExport(GetTitle(), LstEdition, LstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(),
                                   GetFileName());
            Session["GridView"] = GVEdition;
            if (LstEdition.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format
                    ("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Clears the user's temporary files as a side effect. The name is the user name plus the
        /// page title text after the last ':', skipping the colon and the following character:
        /// "Editions : Nb suivis" becomes "&lt;user&gt;_Nb suivis".
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Builds the report file path under the site folder stored in Session["SitePath"].
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/NbFupEffectedByCordinator.rpt");
        }

        private string GetTitle()
        {
            // The title label is looked up by a key code built from a Commun constant followed by
            // "01".
            string keyCode = Objects.Commun.Commun.NBEFUPRELISEBYCORDINATOR + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
        }

        private List<EditionFilter> LstFilter()
        {
            // Entries come in label/value pairs: a fixed label entry, then its value entry. Either
            // period date equal to its default sentinel exports as a blank value. The grid-based
            // entries pair each column header with its text box content, and the count filter is
            // typed as a number.
            User user = UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
            List<EditionFilter> LstFilter = new List<EditionFilter>();
            LstFilter.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.String, false));
            LstFilter.Add(new EditionFilter(Objesh.SelectionLabel, "", ExportDataType.String, false));
            LstFilter.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.String, false));
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
            {
                LstFilter.Add(new EditionFilter(BeginPeriod.ToShortDateString(), "", ExportDataType.String, false));
            }
            else
            {
                LstFilter.Add(new EditionFilter("", "", ExportDataType.String, false));
            }

            LstFilter.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.String, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
            {
                LstFilter.Add(new EditionFilter(EndPeriod.ToShortDateString(), "", ExportDataType.String, false));
            }
            else
            {
                LstFilter.Add(new EditionFilter("", "", ExportDataType.String, false));
            }

            LstFilter.Add(new EditionFilter(user.InterveningName, "", ExportDataType.String, false));
            LstFilter.Add(new EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            LstFilter.Add(new EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));
            LstFilter.Add(new EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterSourceInformation.Text));
            LstFilter.Add(new EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterVisite.Text));
            LstFilter.Add(new EditionFilter(GVEdition.Columns[4].HeaderText, TxtFilterNbVisite.Text, ExportDataType.Number));

            return LstFilter;
        }

        /// <summary>
        /// Maps each cached row to DataField1 to DataField5 in column order, copies Count as an int
        /// into IntDataField1 and puts the theme in DataField10. A DBNull Count makes
        /// Convert.ToInt32 throw.
        /// </summary>
        public List<EditionData> ListEdition()
        {
            List<EditionData> LstEdition = new List<EditionData>();
            foreach (DataRow dr in this.EditionData.Rows)
            {
                EditionData edition = new EditionData();

                edition.DataField1 = dr["ProjectLabel"].ToString();
                edition.DataField2 = dr["InitialSourceInformation"].ToString();
                edition.DataField3 = dr["SourceInformation"].ToString();
                edition.DataField4 = dr["FollowupLabel"].ToString();
                edition.DataField5 = dr["Count"].ToString();

                edition.IntDataField1 = Convert.ToInt32(dr["Count"]);

                edition.DataField10 = Profile.Theme;

                LstEdition.Add(edition);
            }
            return LstEdition;
        }

        private void InitializeSession(int value)
        {
            // Rows.Count reflects the last bind. An index past the rows on that page resets to 0:
            // index 7 on a 5-row page selects row 0.
            if (value >= GVEdition.Rows.Count) { value = 0; }

            GVEdition.SelectedIndex = value;
            Session["NbFupEffectedByCordinatorCurrentIndex"] = value;

            // The stored page index is applied only when it is below PageCount. Otherwise the
            // stored index is overwritten with the grid's current page. The key must already hold
            // an int, or the unboxing cast throws.
            if ((int)Session["NbFupEffectedByCordinatorCurrentPageIndex"] < GVEdition.PageCount)
            {
                GVEdition.PageIndex = (int)Session["NbFupEffectedByCordinatorCurrentPageIndex"];
            }
            else
            {
                Session["NbFupEffectedByCordinatorCurrentPageIndex"] = GVEdition.PageIndex;
            }
            BindData();
            FillLblCurrentItem();
        }

        private void InitializeSessionList()
        {
            // Rebuilds the header while its SelectionTypeCode is empty, so a header created before
            // the selection was known is refreshed before the query.
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
            {
                Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
            }
            // Replaces the whole cached table with a fresh query. EditionNumTreat is passed twice,
            // the unnamed string arguments are passed empty, and the session period bounds the
            // query.
            EditionData = EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode,
                                                         Objesh.SelectionTypeCode, Objesh.CreatedBy,"","","","","","",
                                                         BeginPeriod, EndPeriod, Profile.Culture);
        }

        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Steps back one page unless the grid is already on the first page. FillPageGrid then
            // selects the first row of the new page.
            if ((int)Session["NbFupEffectedByCordinatorCurrentPageIndex"] != 0)
            {
                Session["NbFupEffectedByCordinatorCurrentPageIndex"] = (int)Session["NbFupEffectedByCordinatorCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Steps forward until the stored index reaches the last page, PageCount - 1.
            if ((int)Session["NbFupEffectedByCordinatorCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["NbFupEffectedByCordinatorCurrentPageIndex"] = (int)Session["NbFupEffectedByCordinatorCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to page 0 without a check, then selects that page's first row.
            Session["NbFupEffectedByCordinatorCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves within the current page only. It does nothing on the first row or when nothing
            // is selected (-1).
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
            {
                InitializeSession(GVEdition.SelectedIndex - 1);
            }
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Does nothing on the last row of the page. With no selection (-1) it moves to row 0.
            if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
            {
                InitializeSession(GVEdition.SelectedIndex + 1);
            }
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page unless the stored index is already there.
            if ((int)Session["NbFupEffectedByCordinatorCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["NbFupEffectedByCordinatorCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }

        private void FillPageGrid()
        {
            // Selects row 0 of the page held in Session, then refreshes the page status the same
            // way FillGVEdition does.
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

        private void FillLblCurrentItem()
        {
            // Shows the 1-based position returned by Commun.GetIndex against the total number of
            // rows in the cached, filtered table, not just this page, for example "3 / 42".
            if (GVEdition.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " "
                    + (Objects.Commun.Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + EditionData.Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }
    }
}
