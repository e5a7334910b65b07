/*
 * Shows a paged, sortable and filterable grid of sample quantities per project, doctor, patient
 * and visit, and exports those rows to a report. All state lives in the session: the fetched
 * DataTable, the six filter texts, the selection and period, the ClearData and IsExecuted flags,
 * the access flag and the current row and page indices. Data is fetched and filtered on the first
 * run, either when the provider calls Consommation or on the first Page_Load; after that,
 * postbacks rebind the cached table without a new fetch. Navigation, sorting and selection change
 * the session indices and then go through InitializeSession, which rebinds the grid. Export turns
 * the cached rows and the filter texts into lists for Edition.InitDataExport, then opens the
 * export options window.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using BLL;
using Objects.Commun;
using Objects.Editions;
using Objects.Users;
using System.Collections.Generic;
using AnthemExtensions;
using Anthem;
using Commun = Objects.Commun.Commun;

namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Editions_Controls_EchantillonsCalculeByDoctor : System.Web.UI.UserControl
    {
        #region Controls
        /// <summary>
        /// Profile.Culture and Profile.Theme are read from here for data lookups, row styling and
        /// export rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion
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
        protected Anthem.Panel PnlMenuEditionDetail;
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
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;

        #region Properties

        /// <summary>
        /// The getter stores false on its first read, so the key exists afterwards. When the flag
        /// is true, the next Consommation call wipes the filters and cached rows, then sets it back
        /// to false.
        /// </summary>
        public bool ClearData
        {
            set
            {
                Session["ClearData"] = value;
            }
            get
            {
                if (Session["ClearData"] != null)
                {
                    return (bool)Session["ClearData"];
                }
                else
                {
                    Session["ClearData"] = false;
                    return (bool)Session["ClearData"];
                }
            }
        }
        /// <summary>
        /// False means the next load or provider call fetches and filters fresh data; true means
        /// the cached EditionData is only rebound. Consommation sets it to true on its first run.
        /// </summary>
        public bool IsExecuted
        {
            set
            {
                Session["IsExecuted"] = value;
            }
            get
            {
                if (Session["IsExecuted"] != null)
                {
                    return (bool)Session["IsExecuted"];
                }
                else
                {
                    Session["IsExecuted"] = false;
                    return (bool)Session["IsExecuted"];
                }
            }
        }
        /// <summary>
        /// Holds exactly what the grid binds to. Filtering and sorting replace it with their result
        /// tables. When the key is absent, the getter stores and returns an empty table named
        /// EditionData, so callers get a table rather than null.
        /// </summary>
        public DataTable EditionData
        {
            set
            {
                Session["C_EditionData0509"] = value;
            }
            get
            {
                if (Session["C_EditionData0509"] != null)
                {
                    return (DataTable)Session["C_EditionData0509"];
                }
                else
                {
                    Session["C_EditionData0509"] = new DataTable("EditionData");
                    return (DataTable)Session["C_EditionData0509"];
                }
            }
        }
        public string EditionNumTreat
        {
            set
            {
                // On the very first assignment nothing is stored yet, so Objesh is left as it is.
                // Only a change from an existing value rebuilds it.
                if (Session["EditionNumTreat"] != null)
                {
                    if (Session["EditionNumTreat"].ToString() != value)
                    {
                        // Rebuilds the selection header for the new value with the current
                        // SelectionCode, so a later InitializeSessionList fetches with a matching
                        // header.
                        Session["Objesh"] = new EditSelectionHeader("SelectionCode", value, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                    }
                }
                Session["EditionNumTreat"] = value;
            }
            get
            {
                if (Session["EditionNumTreat"] != null)
                {
                    return Session["EditionNumTreat"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        /// <summary>
        /// Built lazily from EditionNumTreat, SelectionCode, the user name and the culture. Once
        /// cached, it is not rebuilt when SelectionCode changes. InitializeSessionList rebuilds it
        /// only if its SelectionTypeCode is empty.
        /// </summary>
        public EditSelectionHeader Objesh
        {
            set
            {
                Session["Objesh"] = value;
            }
            get
            {
                if (Session["Objesh"] != null)
                {
                    return (EditSelectionHeader)Session["Objesh"];
                }
                else
                {
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                    return (EditSelectionHeader)Session["Objesh"];
                }
            }
        }
        /// <summary>
        /// Returns "" when unset. Consommation fills it from the provider on its first run.
        /// </summary>
        public string SelectionCode
        {
            set
            {
                Session["C_SelectionCode"] = value;
            }
            get
            {
                if (Session["C_SelectionCode"] != null)
                {
                    return Session["C_SelectionCode"].ToString();
                }
                else
                {
                    return "";
                }

            }
        }
        public DateTime BeginPeriod
        {
            set
            {
                Session["C_BeginPeriod"] = value;
            }
            get
            {
                if (Session["C_BeginPeriod"] != null)
                {
                    return (DateTime)Session["C_BeginPeriod"];
                }
                else
                {
                    // The 01/01/1999 default doubles as a marker. LstFilter compares against the
                    // same literal and prints a blank begin date in that case. Day and month are
                    // both 01, so the parse gives the same date whichever day/month order the
                    // culture uses.
                    Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                    return (DateTime)Session["C_BeginPeriod"];
                }
            }
        }
        public DateTime EndPeriod
        {
            set
            {
                Session["C_EndPeriod"] = value;
            }
            get
            {

                if (Session["C_EndPeriod"] != null)
                {
                    return (DateTime)Session["C_EndPeriod"];
                }
                else
                {
                    // Same marker scheme as BeginPeriod: LstFilter prints a blank end date when
                    // the value equals this default.
                    Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                    return (DateTime)Session["C_EndPeriod"];
                }
            }
        }
        /// <summary>
        /// This and the next five properties mirror the filter text boxes in the session.
        /// FilterGVEdition writes them after filtering, and Consommation copies them back into the
        /// boxes, so the filters survive the provider's calls.
        /// </summary>
        public string FilterProject
        {
            set
            {
                Session["0509FilterProject"] = value;
            }
            get
            {
                if (Session["0509FilterProject"] != null)
                {
                    return Session["0509FilterProject"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        public string FilterDoctor
        {
            set
            {
                Session["0509FilterDoctor"] = value;
            }
            get
            {
                if (Session["0509FilterDoctor"] != null)
                {
                    return Session["0509FilterDoctor"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        public string FilterPatient
        {
            set
            {
                Session["0509FilterPatient"] = value;
            }
            get
            {
                if (Session["0509FilterPatient"] != null)
                {
                    return Session["0509FilterPatient"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        public string FilterVisite
        {
            set
            {
                Session["0509FilterVisite"] = value;
            }
            get
            {
                if (Session["0509FilterVisite"] != null)
                {
                    return Session["0509FilterVisite"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        public string FilterFollowupDate
        {
            set
            {
                Session["0509FilterFollowupDate"] = value;
            }
            get
            {
                if (Session["0509FilterFollowupDate"] != null)
                {
                    return Session["0509FilterFollowupDate"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        public string FilterCount
        {
            set
            {
                Session["0509FilterCount"] = value;
            }
            get
            {
                if (Session["0509FilterCount"] != null)
                {
                    return Session["0509FilterCount"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }
        /// <summary>
        /// Set on the first page load by FillHaveAcces. It decides which patient column is visible
        /// and which field the patient filter matches. It defaults to false and stores that value
        /// when unset.
        /// </summary>
        public bool HaveAcces
        {
            set
            {
                Session["HaveAcces"] = value;
            }
            get
            {
                if (Session["HaveAcces"] != null)
                {
                    return (bool)Session["HaveAcces"];
                }
                else
                {
                    Session["HaveAcces"] = false;
                    return (bool)Session["HaveAcces"];
                }
            }
        }

        #endregion

        #region Load / consommateur

        /// <summary>
        /// This is the consumer end of the FournisseurConsommateur web part connection. The
        /// IPartageEditSelection argument supplies the selection code and the period.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            // Clears the cached rows in place (the table object stays in the session), blanks the
            // stored filters and hides the total labels. The flag is then reset so the wipe
            // happens only once per request to clear.
            if (ClearData == true)
            {
                FilterProject = "";
                FilterCount = "";
                FilterDoctor = "";
                FilterPatient = "";
                FilterVisite = "";
                FilterFollowupDate = "";
                EditionData.Rows.Clear();
                ClearData = false;
                LblDataTotalCount.Visible = false;
                LblTotalCount.Visible = false;
            }

            // The boxes must be refilled before any filtering, because FilterGVEdition reads the
            // text boxes and not the session properties.
            TxtFilterProject.Text = FilterProject;
            TxtFilterDoctor.Text = FilterDoctor;
            TxtFilterPatient.Text = FilterPatient;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterFollowupDate.Text = FilterFollowupDate;
            TxtFilterCount.Text = FilterCount;

            // The provider's selection and period are copied only on this first run. While
            // IsExecuted stays true, later calls ignore them and just rebind the cached rows.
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

        #region Gestion des images avec sabier
        /// <summary>
        /// Attaches Commun.AddSurvol to every filter, export and navigation button. Page_Load calls
        /// this on every request, postbacks included.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);
            Commun.AddSurvol(ImgBtnFilter6);
            
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }
        #endregion

        #region Globalisation
        /// <summary>
        /// Columns are addressed by position, so the grid markup must keep this order: 0 project, 1
        /// doctor, 2 and 3 patient, 4 visit, 5 date, 6 sample count. LstFilter relies on the same
        /// positions.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblDoctor;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblPatient;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblPatient;
            GVEdition.Columns[4].HeaderText = Resources.Editions.LblVisite;
            GVEdition.Columns[5].HeaderText = Resources.Editions.LblDate;
            GVEdition.Columns[6].HeaderText = Resources.Editions.LblNbEchantillon;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            LblTotalCount.Text = Resources.Editions.LblTotalEchantillon;

            // Exactly one of the two patient columns is shown. With access, column 3 is visible
            // and the filter matches PatientInformation; without it, column 2 is visible and the
            // filter matches PatientCode.
            if (HaveAcces == true)
            {
                GVEdition.Columns[2].Visible = false;
                GVEdition.Columns[3].Visible = true;
            }
            else
            {
                GVEdition.Columns[2].Visible = true;
                GVEdition.Columns[3].Visible = false;
            }
        }
        #endregion

        #region Récupération de l'accès

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            // FillHaveAcces must run before InitializeGlobalisation and FilterGVEdition, because
            // both read HaveAcces to pick the patient column or field.
            if (!IsPostBack)
            {
                Commun.TextBoxFilterDate(TxtFilterFollowupDate);
                FillHaveAcces();

                // The page size comes from an application parameter. Convert.ToInt32 throws if
                // that value is not numeric.
                GVEdition.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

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

        #region Tri grid / binding des données

        /// <summary>
        /// Binds the whole session table. UpdateAfterCallBack makes Anthem re-render the grid in
        /// the callback response, so changes show without a full postback.
        /// </summary>
        public void BindData()
        {
            GVEdition.DataSource = this.EditionData;
            GVEdition.DataBind();
            GVEdition.UpdateAfterCallBack = true;
        }
        public void FillGVEdition()
        {
            BindData();
            // Restores the stored row selection. InitializeSession clamps the index, restores the
            // page index and rebinds again.
            InitializeSession((int)Session["EchantillonsCalculeByDoctorCurrentIndex"]);

            // An empty grid shows "Page : 0 / N". Otherwise the page number is one-based, so
            // PageIndex 2 of 5 pages reads "Page : 3 / 5".
            if (GVEdition.Rows.Count == 0)
            {
                this.LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            }
            else
            {
                this.LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();

            }

            Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterFollowupDate, Unit.Pixel(120), 16);
            FillLblCurrentItem();
        
        }
        #endregion

        #region Filtre
        /// <summary>
        /// Refetches from the data layer and reapplies every filter box, not only the one for this
        /// button.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }
        #endregion

        #region RowDataBound / Sorting / RowCreated
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Row hover attributes depend on the user's theme.
            Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The direction toggles on every sort, whatever the column. On the first sort in a
            // session the key is set to "asc" and then flipped, so that sort runs "desc"; the next
            // click runs "asc".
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
            DataView dv = EditionData.DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            // ToTable materialises the sorted view and stores it back, so the order persists in
            // the session. Export and the item counter then follow the sorted order.
            EditionData = dv.ToTable();

            // Rebinds the reordered rows while keeping the stored row index and page index.
            InitializeSession((int)Session["EchantillonsCalculeByDoctorCurrentIndex"]);
        }

        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // InitializeSession stores the new index and rebinds. An index past the rows on the
            // current page falls back to 0.
            InitializeSession(e.NewSelectedIndex);
        }

        #endregion

        #region Filter

        private void FilterGVEdition()
        {
            // Always refetches the full data set first, so each filter runs against all rows and
            // not against a table already narrowed by an earlier filter. Any previous sort is
            // lost.
            InitializeSessionList();

            DataView dv = EditionData.DefaultView;
            // Starts from a condition that is always true. Each Commun helper receives the running
            // expression with a text box and a column name and returns the expression to use next.
            string filtre = "1=1";
            filtre = Commun.IsEquals(TxtFilterProject, "ProjectLabel", filtre);
            filtre = Commun.IsEquals(TxtFilterDoctor, "DoctorName", filtre);
            if (HaveAcces == true)
            {
                filtre = Commun.IsEquals(TxtFilterPatient, "PatientInformation", filtre);
            }
            else
            {
                filtre = Commun.IsEquals(TxtFilterPatient, "PatientCode", filtre);
            }
            filtre = Commun.IsEquals(TxtFilterVisite, "FollowupLabel", filtre);
            filtre = Commun.IsEqualsDate(TxtFilterFollowupDate, "PrescriptionDate", filtre);
            filtre = Commun.IsEqualsNumber(TxtFilterCount, "NeededNearOfferedQuantity", filtre);

            // The filtered copy replaces the session table. The grid, the total, the item counter
            // and the export all use only the matching rows.
            dv.RowFilter = filtre;
            EditionData = dv.ToTable();
            FillGVEdition();

            if (EditionData.Columns.Contains("NeededNearOfferedQuantity") == true)
            {
                // The sum covers only the filtered rows. With no rows, Compute returns DBNull and
                // its text is "", so the labels below get hidden. If the column is absent, the
                // label keeps its earlier text.
                LblDataTotalCount.Text = EditionData.Compute("Sum(NeededNearOfferedQuantity)", string.Empty).ToString();
            }

            if (LblDataTotalCount.Text != "")
            {
                LblDataTotalCount.Visible = true;
                LblTotalCount.Visible = true;
            }
            else
            {
                LblDataTotalCount.Visible = false;
                LblTotalCount.Visible = false;
            }

            // Stored after filtering so that Consommation can put the same texts back into the
            // boxes on later requests.
            FilterProject = TxtFilterProject.Text;
            FilterDoctor = TxtFilterDoctor.Text;
            FilterPatient = TxtFilterPatient.Text;
            FilterVisite = TxtFilterVisite.Text;
            FilterFollowupDate = TxtFilterFollowupDate.Text;
            FilterCount = TxtFilterCount.Text;
        }
        #endregion

        #region Export PDF


        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // C# evaluates the arguments left to right, so the rows and filters are built before
            // GetFileName clears the user's temp files.
            List<EditionData> f = ListEdition();
            List<EditionFilter> filter = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), f, filter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            // The grid instance is put in the session under "GridView".
            Session["GridView"] = this.GVEdition;

            // InitDataExport has already run at this point, even when there are no rows; an empty
            // list only changes the client response to an alert.
            if (f.Count != 0)
            {
                // The export options URL is built from the SitePath stored in the session.
                // string.Format leaves the text unchanged because it has no placeholders.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');", new object[0]));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }


        }
        /// <summary>
        /// The name is the user name plus the page title after its last colon, skipping the colon
        /// and the following space. For example, "Editions : Samples" becomes "user_Samples".
        /// Without a colon, the start index is 1, so only the first character of the title is
        /// dropped.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }
        private string GetPath()
        {
            // Maps the report template under the session's SitePath to a physical file path.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/EchantillonsCalculeByDoctor.rpt");
        }
        private string GetTitle()
        {
            // The reference key is a Commun constant with "01" appended. The label is looked up in
            // SIMEDITION for the user's culture.
            string keyCode = Commun.ECHANTIENTCALCULBYDOCTORTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
        }
        /// <summary>
        /// The header entries come as label/value pairs: predefined selection and its label, begin
        /// period and its date, end period and its date. A period still at its default is printed
        /// as a blank. Next comes the user's InterveningName, then one entry per filter box with
        /// its column header, the date and count entries typed for formatting.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            Objects.Users.User sites = UserManager.UsersGet("Username", Page.User.Identity.Name, Profile.Culture);

            List<EditionFilter> f = new List<EditionFilter>();
            f.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.Header, false));
            f.Add(new EditionFilter(this.Objesh.SelectionLabel, "", ExportDataType.Header, false));
            f.Add(new EditionFilter((Resources.Editions.LblBeginPeriode), "", ExportDataType.Header, false));
            if (this.BeginPeriod != Convert.ToDateTime("01/01/1999"))
            {
                f.Add(new EditionFilter((this.BeginPeriod.ToShortDateString()), "", ExportDataType.Header, false));
            }
            else
            {
                f.Add(new EditionFilter("", "", ExportDataType.Header, false));
            }
            f.Add(new EditionFilter((Resources.Editions.LblEndingPeriode), "", ExportDataType.Header, false));
            if (this.EndPeriod != Convert.ToDateTime("01/01/2040"))
            {
                f.Add(new EditionFilter((this.EndPeriod.ToShortDateString()), "", ExportDataType.Header, false));
            }
            else
            {
                f.Add(new EditionFilter("", "", ExportDataType.Header, false));
            }
            f.Add(new EditionFilter(sites.InterveningName, "",ExportDataType.Header, false));
            // The header texts are those set by InitializeGlobalisation. Column 3 is skipped;
            // column 2's header labels the patient filter.
            f.Add(new EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            f.Add(new EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterDoctor.Text));
            f.Add(new EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterPatient.Text));
            f.Add(new EditionFilter(GVEdition.Columns[4].HeaderText, TxtFilterVisite.Text));
            f.Add(new EditionFilter(GVEdition.Columns[5].HeaderText, TxtFilterFollowupDate.Text,ExportDataType.Date));
            f.Add(new EditionFilter(GVEdition.Columns[6].HeaderText, TxtFilterCount.Text, ExportDataType.Number));
            return f;
        }
        /// <summary>
        /// Converts each row of the current, filtered and sorted session table into an export
        /// record. The quantity is stored both as text and as an int. The patient field is always
        /// PatientCode, whatever HaveAcces is set to.
        /// </summary>
        public List<EditionData> ListEdition()
        {
            List<EditionData> lstEdition = new List<EditionData>();
            EditionData donneeEdition;
            foreach (DataRow d in EditionData.Rows)
            {
                donneeEdition = new EditionData();
                donneeEdition.DataField1 = d["ProjectLabel"].ToString();
                donneeEdition.DataField2 = d["DoctorName"].ToString();
                donneeEdition.DataField3 = d["PatientCode"].ToString();
                donneeEdition.DataField4 = d["FollowupLabel"].ToString();
                // The date is reformatted as a short date in the current culture before export.
                donneeEdition.DataField5 = Convert.ToDateTime(d["PrescriptionDate"]).ToShortDateString();
                donneeEdition.DataField6 = d["NeededNearOfferedQuantity"].ToString();
                donneeEdition.IntDataField1 = Convert.ToInt32(d["NeededNearOfferedQuantity"]);
                donneeEdition.DataField10 = Profile.Theme;
                lstEdition.Add(donneeEdition);
            }
            return lstEdition;
        }
        #endregion

        #region En-tête : Initialisation des variables de session / List<entité>

        /// <summary>
        /// Rows.Count counts only the rows bound on the current page, so an index at or past it is
        /// reset to 0. For example, with 10 rows shown, an index of 12 becomes 0.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= GVEdition.Rows.Count)
            {
                value = 0;
            }
            GVEdition.SelectedIndex = value;
            Session["EchantillonsCalculeByDoctorCurrentIndex"] = value;
            // Reuses the stored page index while it is still valid. For example, with 45 rows and
            // a page size of 20 there are 3 pages, so a stored 2 is applied. If filtering leaves a
            // single page, the grid's current page is written back instead.
            if (((int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"]) < GVEdition.PageCount)
            {
                GVEdition.PageIndex = (int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"];
            }
            else
            {
                Session["EchantillonsCalculeByDoctorCurrentPageIndex"] = GVEdition.PageIndex;
            }
            // Rebinding after PageIndex and SelectedIndex change makes the grid show the chosen
            // page and row.
            BindData();
            FillLblCurrentItem();
        }
        private void InitializeSessionList()
        {
            // A header without a type code is rebuilt from the current treatment and selection
            // code before the fetch.
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
            {
                this.Objesh = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
            }
            // EditionNumTreat is passed for two arguments, and the six text arguments are left
            // blank. The result replaces EditionData, discarding any earlier filter or sort.
            this.EditionData = EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", "", "", "", BeginPeriod, EndPeriod, Profile.Culture);

        }
        /// <summary>
        /// Both filter-label helpers return empty text for the export call.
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

        #region Gestion des boutons de pagination
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Page 0 is the lower bound. FillPageGrid then selects the first row of the new page.
            if ((int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"] != 0)
            {
                Session["EchantillonsCalculeByDoctorCurrentPageIndex"] = (int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at PageCount - 1. With no pages, that bound is -1, so the index becomes 1 and
            // InitializeSession then writes the grid's own page index back.
            if ((int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["EchantillonsCalculeByDoctorCurrentPageIndex"] = (int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        #endregion

        #region Fonctions du menu de navigation
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the first page and selects its first row through FillPageGrid.
            Session["EchantillonsCalculeByDoctorCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // -1 means no row is selected and 0 is the top row; in both cases nothing moves. The
            // move stays within the current page.
            if (this.GVEdition.SelectedIndex != 0 && this.GVEdition.SelectedIndex != -1)
            {
                InitializeSession(this.GVEdition.SelectedIndex - 1);
            }
        }
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moving down stops at the last row bound on this page; it does not continue to the
            // next page.
            if (this.GVEdition.SelectedIndex != this.GVEdition.Rows.Count - 1)
            {
                InitializeSession(this.GVEdition.SelectedIndex + 1);
            }
        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page unless the grid is already there.
            if ((int)Session["EchantillonsCalculeByDoctorCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["EchantillonsCalculeByDoctorCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }
        private void FillPageGrid()
        {
            // Applies the stored page index and selects the first row. The status text is then
            // built the same way as in FillGVEdition.
            this.InitializeSession(0);
            if (GVEdition.Rows.Count == 0)
            {
                this.LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            }
            else
            {
                this.LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            }
            this.FillLblCurrentItem();
        }

        private void FillLblCurrentItem()
        {
            if (GVEdition.Rows.Count > 0)
            {
                // Shows a one-based position from Commun.GetIndex for the selected row, over the
                // row count of the whole session table rather than just this page.
                this.LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + (EditionData.Rows.Count);
            }
            else
            {
                this.LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + "0 / 0 ";
            }
        }
        #endregion

        #region méthode interne à la page
        private void FillHaveAcces()
        {
            User user = new User();
            user = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            // Only an AccesCode of "1" grants access; any other value, including empty, clears the
            // flag.
            if (user.AccesCode == "1")
            {
                HaveAcces = true;
            }
            else
            {
                HaveAcces = false;
            }
        }
        #endregion
    }
}
