/*
 * Shows a paged, filterable grid of sample quantities per patient for an edition selection and
 * exports it to a report. Selection criteria arrive through the web-part consumer method or the
 * first page load. InitializeSessionList queries the business layer into EditionData, a DataTable
 * kept in Session. FilterGVEdition narrows that table with the six filter textboxes, binds it and
 * totals OfferedQuantity. Data, applied filters, selected row, page index and the IsExecuted flag
 * all live in Session keys. IsExecuted decides whether a load re-queries or only rebinds the
 * cached rows.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.Security;
using AnthemExtensions;
using System.Collections.Generic;
using System.Data;
using Objects.Editions;

namespace Modules.Editions.Controls
{
    /// <summary>
    /// Keeps its rows, filters and grid position in Session rather than in the control, so they
    /// survive postbacks. Keys such as "ClearData", "IsExecuted" and "HaveAcces" carry no prefix,
    /// so any other code in the same session using those names reads and writes the same values.
    /// </summary>
    public class Modules_Editions_Controls_EchantillonsByPatient : System.Web.UI.UserControl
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
        protected Anthem.Label LblTotalCount;
        protected Anthem.Label LblDataTotalCount;
        protected Anthem.Panel PnlMenuEditionDetail;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterPatient;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterDoctor;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterVisite;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterFollowupDate;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterCount;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;

        /// <summary>
        /// Typed access to the user's profile; its Culture feeds every business-layer query and its
        /// Theme is used for row styling and export rows.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// When true, the next Consommation call wipes the saved filters and cached rows and then
        /// resets the flag to false. The first read stores false, so the key always exists
        /// afterwards.
        /// </summary>
        public bool ClearData
        {
            get
            {
                if (Session["ClearData"] != null)
                    return (System.Boolean)Session["ClearData"];
                Session["ClearData"] = false;
                return (System.Boolean)Session["ClearData"];
            }
            set
            {
                Session["ClearData"] = value;
            }
        }

        /// <summary>
        /// False means the next load or consumption runs a full query through FilterGVEdition. True
        /// means only the cached EditionData is rebound. Only Consommation sets it to true.
        /// </summary>
        public bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null)
                    return (System.Boolean)Session["IsExecuted"];
                Session["IsExecuted"] = false;
                return (System.Boolean)Session["IsExecuted"];
            }
            set
            {
                Session["IsExecuted"] = value;
            }
        }

        /// <summary>
        /// The getter creates and stores an empty table on first access, so callers never receive
        /// null. Filtering and sorting replace the stored table with a new copy. After a filter,
        /// the rows that were dropped are gone until InitializeSessionList queries again.
        /// </summary>
        public DataTable EditionData
        {
            get
            {
                if (Session["C_EditionData0507"] != null) return (System.Data.DataTable)Session["C_EditionData0507"];
                else
                    Session["C_EditionData0507"] = new DataTable("EditionData");
                return (System.Data.DataTable)Session["C_EditionData0507"];
            }
            set
            {
                Session["C_EditionData0507"] = value;
            }
        }

        /// <summary>
        /// An unset key reads as an empty string, which is what InitializeSessionList then passes
        /// to the query.
        /// </summary>
        public string EditionNumTreat
        {
            get
            {
                if (Session["EditionNumTreat"] != null)
                    return Session["EditionNumTreat"].ToString();
                else
                    return "";
            }
            // Changing to a value different from the stored one rebuilds the Objesh header for the
            // new edition before the value is saved. The very first assignment, when the key is
            // still null, builds nothing; the Objesh getter creates the header lazily later.
            set
            {
                if (Session["EditionNumTreat"] != null)
                    if (Session["EditionNumTreat"].ToString() != value)
                        Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, this.SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                Session["EditionNumTreat"] = value;
            }
        }

        /// <summary>
        /// Built lazily from EditionNumTreat, SelectionCode and the current user name, then cached.
        /// A later change to SelectionCode alone does not rebuild it. A rebuild happens only
        /// through the EditionNumTreat setter or when InitializeSessionList finds an empty
        /// SelectionTypeCode.
        /// </summary>
        public Objects.Editions.EditSelectionHeader Objesh
        {
            get
            {
                if (Session["Objesh"] != null)
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                else
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", this.EditionNumTreat, this.SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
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

        /// <summary>
        /// When unset, this falls back to a fixed default date. LstFilter compares against the same
        /// literal to print a blank instead of that default. The literal parses to the same date
        /// whether the culture is day-first or month-first.
        /// </summary>
        public DateTime BeginPeriod
        {
            get
            {
                if (Session["C_BeginPeriod"] != null) return (System.DateTime)Session["C_BeginPeriod"];
                else Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                return (System.DateTime)Session["C_BeginPeriod"];
            }
            set
            {
                Session["C_BeginPeriod"] = value;
            }
        }

        /// <summary>
        /// Same scheme as BeginPeriod with its own default date. LstFilter checks for that literal
        /// to leave the end period blank in the export.
        /// </summary>
        public DateTime EndPeriod
        {
            get
            {
                if (Session["C_EndPeriod"] != null) return (System.DateTime)Session["C_EndPeriod"];
                else Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                return (System.DateTime)Session["C_EndPeriod"];
            }
            set
            {
                Session["C_EndPeriod"] = value;
            }
        }

        /// <summary>
        /// Holds the last applied project filter. Consommation copies it back into the textbox.
        /// FilterGVEdition writes it only after applying, so text typed but never applied is not
        /// kept.
        /// </summary>
        public string FilterProject
        {
            get
            {
                if (Session["0507FilterProject"] != null)
                    return Session["0507FilterProject"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0507FilterProject"] = value;
            }
        }

        public string FilterDoctor
        {
            get
            {
                if (Session["0507FilterDoctor"] != null)
                    return Session["0507FilterDoctor"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0507FilterDoctor"] = value;
            }
        }

        public string FilterPatient
        {
            get
            {
                if (Session["0507FilterPatient"] != null)
                    return Session["0507FilterPatient"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0507FilterPatient"] = value;
            }
        }

        public string FilterVisite
        {
            get
            {
                if (Session["0507FilterVisite"] != null)
                    return Session["0507FilterVisite"].ToString();
                else
                    return "";
            }
            set 
            {
                Session["0507FilterVisite"] = value;
            }
        }

        public string FilterFollowupDate
        {
            get
            {
                if (Session["0507FilterFollowupDate"] != null)
                    return Session["0507FilterFollowupDate"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0507FilterFollowupDate"] = value;
            }
        }

        public string FilterCount
        {
            get
            {
                if (Session["0507FilterCount"] != null)
                    return Session["0507FilterCount"].ToString();
                else
                    return "";
            }
            set
            {
                Session["0507FilterCount"] = value;
            }
        }

        /// <summary>
        /// Chooses which patient column is shown and whether the patient filter matches
        /// PatientInformation or PatientCode. FillHaveAcces sets it on the first load.
        /// </summary>
        public bool HaveAcces
        {
            get
            {
                if (Session["HaveAcces"] != null)
                    return (System.Boolean)Session["HaveAcces"];
                Session["HaveAcces"] = false;
                return (System.Boolean)Session["HaveAcces"];
            }
            set
            {
                Session["HaveAcces"] = value;
            }
        }

        #region Partage Caisses Criteres

        /// <summary>
        /// Called through the web-part connection named "FournisseurConsommateur" with the shared
        /// selection criteria from the provider.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            //Initialisation des variables
            if (ClearData)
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

            // The textboxes are restored before any filtering, because FilterGVEdition reads the
            // textboxes, not the saved properties.
            TxtFilterProject.Text = FilterProject;
            TxtFilterDoctor.Text = FilterDoctor;
            TxtFilterPatient.Text = FilterPatient;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterFollowupDate.Text = FilterFollowupDate;
            TxtFilterCount.Text = FilterCount;

            // Only the first call copies the provider's selection code and period and queries.
            // While IsExecuted stays true, later calls ignore the provider's criteria and just
            // rebind the cached rows.
            if (IsExecuted == false)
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
        #endregion Partage

        /// <summary>
        /// Adds the hover behaviour from Commun.AddSurvol to every image button. Page_Load calls it
        /// on every request, postbacks included.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter6);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);

        }

        /// <summary>
        /// Sets localized tooltips and column headers. Column indexes 0 to 6 must match the order
        /// of the columns declared in the grid markup.
        /// </summary>
        private void InitializeGlobalisation()
        {
            //FILTER1
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;

            //FILTER2
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;

            //FILTER3
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;

            //FILTER4
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;

            //FILTER5
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;

            //FILTER6
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;

            //GVEdition
            this.GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            this.GVEdition.Columns[1].HeaderText = Resources.Editions.LblPatient;
            this.GVEdition.Columns[2].HeaderText = Resources.Editions.LblPatient;
            this.GVEdition.Columns[3].HeaderText = Resources.Editions.LblDoctor;
            this.GVEdition.Columns[4].HeaderText = Resources.Editions.LblVisite;
            this.GVEdition.Columns[5].HeaderText = Resources.Editions.LblDate;
            this.GVEdition.Columns[6].HeaderText = Resources.Editions.LblNbEchantillon;

            //ImgBtnNextPage
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;

            //ImgBtnPrevPage
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;

            //ImgBtnDebut
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;

            //ImgBtnFin
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;

            //ImgBtnSuiv
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;

            //ImgBtnPrés
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            //ImgBtnExport
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            LblTotalCount.Text = Resources.Editions.LblTotalEchantillon;

            // Columns 1 and 2 are alternative patient columns and exactly one is visible. The
            // branch must agree with the one in FilterGVEdition: access shows column 2 and filters
            // PatientInformation, otherwise column 1 and PatientCode.
            if (HaveAcces)
            {
                this.GVEdition.Columns[1].Visible = false;
                this.GVEdition.Columns[2].Visible = true;
            }
            else
            {
                this.GVEdition.Columns[1].Visible = true;
                this.GVEdition.Columns[2].Visible = false;
            }
        }

        /// <summary>
        /// On the first request the order matters. FillHaveAcces must run before
        /// InitializeGlobalisation and the filter, because both read HaveAcces. PageSize must be
        /// set before binding so PageCount is correct.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                Objects.Commun.Commun.TextBoxFilterDate(TxtFilterFollowupDate);
                this.FillHaveAcces();
                // The page size is read from a stored application parameter. A non-numeric value
                // makes Convert.ToInt32 throw.
                this.GVEdition.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                InitializeGlobalisation();
                if (!this.IsExecuted)
                {
                    this.FilterGVEdition();
                }
                else
                {
                    this.FillGVEdition();
                }
            }
        }

        /// <summary>
        /// Binds whatever table EditionData currently holds, filtered and sorted copies included.
        /// </summary>
        public void BindData()
        {
            this.GVEdition.DataSource = EditionData;
            this.GVEdition.DataBind();
            // Marks the grid for re-rendering in the callback response, so paging and selection
            // changes reach the browser without a full postback.
            this.GVEdition.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Binds, then restores the selected row and page from Session. The unboxing cast needs
        /// "EchantillonsByPatientCurrentIndex" to already hold an int.
        /// </summary>
        public void FillGVEdition()
        {
            BindData();
            InitializeSession((int)Session["EchantillonsByPatientCurrentIndex"]);
            // With no rows the text is "Page : 0 / 0"; otherwise the page is shown 1-based. For
            // example, PageIndex 2 of 5 shows "Page : 3 / 5".
            if (this.GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + (this.GVEdition.PageIndex).ToString() + " / " + (this.GVEdition.PageCount).ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (this.GVEdition.PageIndex + 1).ToString() + " / " + (this.GVEdition.PageCount).ToString();
            }

            Objects.Commun.Commun.ShowScroll(this.GVEdition,
                 Unit.Pixel(976), PnlFilter, TxtFilterFollowupDate, Unit.Pixel(120), 16);
            FillLblCurrentItem();
        }
        #region Filtre sur les colonnes

        /// <summary>
        /// Re-queries the data and reapplies all six filter textboxes together, not only the
        /// project filter.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }

        #endregion Filtre sur les colonnes

        #region GVEdition
        /// <summary>
        /// Adds the shared hover and selection attributes to each bound row, using the profile
        /// theme.
        /// </summary>
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// Each sort request flips one stored direction, whatever column is clicked. On the first
        /// request null becomes "asc" and is then flipped, so the first sort is descending.
        /// </summary>
        protected void GVEdition_Sorting(Object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";
            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            Session["SortExpression"] = e.SortExpression;
            DataView dataView = EditionData.DefaultView;
            dataView.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            // ToTable stores the rows in sorted order. The next bind of EditionData uses a fresh
            // default view and still shows them in that order.
            EditionData = dataView.ToTable();
            // Keeps the same row position selected, not the same data row, after the order
            // changes.
            InitializeSession((int)Session["EchantillonsByPatientCurrentIndex"]);
        }

        /// <summary>
        /// Stores the clicked row index in Session and rebinds, so the navigation buttons and the
        /// item label follow the user's click.
        /// </summary>
        protected void GVEdition_SelectedIndexChanging(Object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }
        #endregion GVEdition

        /// <summary>
        /// Always starts from a fresh query through InitializeSessionList, so filters apply to the
        /// full result, not to the previously filtered table.
        /// </summary>
        private void FilterGVEdition()
        {
            InitializeSessionList();
            DataView dataView;
            string customFilter;
            dataView = EditionData.DefaultView;
            // An always-true expression gives the helper calls a valid filter to start from; when
            // no helper adds a condition, every row is kept.
            customFilter = "1=1";

            customFilter = Objects.Commun.Commun.IsEquals(this.TxtFilterProject, "ProjectLabel", customFilter);

            customFilter = Objects.Commun.Commun.IsEquals(this.TxtFilterDoctor, "DoctorName", customFilter);

            if (HaveAcces)
            {
                customFilter = Objects.Commun.Commun.IsEquals(this.TxtFilterPatient, "PatientInformation", customFilter);
            }
            else
            {
                customFilter = Objects.Commun.Commun.IsEquals(this.TxtFilterPatient, "PatientCode", customFilter);
            }

            customFilter = Objects.Commun.Commun.IsEquals(this.TxtFilterVisite, "FollowupLabel", customFilter);

            customFilter = Objects.Commun.Commun.IsEqualsDate(this.TxtFilterFollowupDate, "InitialFollowupDate", customFilter);

            customFilter = Objects.Commun.Commun.IsEqualsNumber(this.TxtFilterCount, "OfferedQuantity", customFilter);

            // Applying the filter and then ToTable replaces the cached table with only the
            // matching rows; paging and export then work on that subset.
            dataView.RowFilter = customFilter;
            EditionData = dataView.ToTable();
            FillGVEdition();

            //Pour ne pas affichage de 0 au départ
            if (EditionData.Columns.Contains("OfferedQuantity"))
                this.LblDataTotalCount.Text = EditionData.Compute("Sum(OfferedQuantity)", string.Empty).ToString();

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

            //Cache les filtres
            FilterProject = TxtFilterProject.Text;
            FilterDoctor = TxtFilterDoctor.Text;
            FilterPatient = TxtFilterPatient.Text;
            FilterVisite = TxtFilterVisite.Text;
            FilterFollowupDate = TxtFilterFollowupDate.Text;
            FilterCount = TxtFilterCount.Text;
        }

        /// <summary>
        /// Turns the current rows and filter captions into export data together with the report
        /// template and file name. It stores the grid in Session. It then opens the export options
        /// window, or shows a no-data alert when nothing is to be printed.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<EditionData> List = ListEdition();
            List<EditionFilter> myFilter = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), List, myFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVEdition;

            if (List.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temporary files first. The name is the user name plus the page title
        /// after its last ':' and the character that follows. For "Editions : Samples" the colon is
        /// at 9, so the title part starts at 11: "Samples". A title with no colon drops its first
        /// character.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Builds the physical path of the report template under the site path stored in Session.
        /// </summary>
        private string GetPath()
        {
            return Server.MapPath("/" + Session["SitePath"].ToString() +
                      "/Reports/Editions/EchantillonsByPatient.rpt");
        }

        /// <summary>
        /// Looks up the localized report title by reference key, which is the module constant plus
        /// "01", in the "SIMEDITION" references.
        /// </summary>
        private String GetTitle()
        {
            string code = Objects.Commun.Commun.ECHANTIENTBYPATIENTTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", code, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Entries are added in a fixed order, numbered 0 to 12 in the trailing comments. Inserting
        /// one shifts every later position.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            Objects.Users.User myUser = BLL.UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);

            List<EditionFilter> Myfilter = new List<EditionFilter>();
            Myfilter.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.String, false));//0
            Myfilter.Add(new EditionFilter(Objesh.SelectionLabel, "", ExportDataType.String, false));//1
            Myfilter.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.String, false));//2

            // The default begin date prints as a blank, so an unrestricted period does not show a
            // placeholder date.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
            {
                Myfilter.Add(new EditionFilter(BeginPeriod.ToShortDateString(), "", ExportDataType.String, false));//3
            }
            else
            {
                Myfilter.Add(new EditionFilter("", "", ExportDataType.String, false));//3
            }

            Myfilter.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.String, false));//4
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
            {
                Myfilter.Add(new EditionFilter(EndPeriod.ToShortDateString(), "", ExportDataType.String, false));//5
            }
            else
            {
                Myfilter.Add(new EditionFilter("", "", ExportDataType.String, false));//5
            }

            // The user is looked up by user name; its InterveningName goes into position 6.
            Myfilter.Add(new EditionFilter(myUser.InterveningName, "", ExportDataType.String, false));//6
            // Filter captions take the grid headers and the live textbox text, not the saved
            // filter properties, so typed but unapplied text appears in the export.
            Myfilter.Add(new EditionFilter(this.GVEdition.Columns[0].HeaderText, this.TxtFilterProject.Text));//7         

            // Column 2's header is used whatever HaveAcces is. InitializeGlobalisation gives
            // columns 1 and 2 the same text, so the caption is the same either way.
            Myfilter.Add(new EditionFilter(this.GVEdition.Columns[2].HeaderText, this.TxtFilterPatient.Text));//8         
            Myfilter.Add(new EditionFilter(this.GVEdition.Columns[3].HeaderText, this.TxtFilterDoctor.Text));//9            
            Myfilter.Add(new EditionFilter(this.GVEdition.Columns[4].HeaderText, this.TxtFilterVisite.Text));//10           
            Myfilter.Add(new EditionFilter(this.GVEdition.Columns[5].HeaderText, this.TxtFilterFollowupDate.Text, ExportDataType.Date));//11           
            Myfilter.Add(new EditionFilter(this.GVEdition.Columns[6].HeaderText, this.TxtFilterCount.Text, ExportDataType.Int));//12            
            return Myfilter;
        }

        /// <summary>
        /// Builds one export row per row of the current table, so the export follows the applied
        /// filter and sort. The patient field always takes PatientCode. A null date or quantity
        /// makes the Convert calls throw.
        /// </summary>
        public List<EditionData> ListEdition()
        {
            List<EditionData> myListPointsDeSuture = new List<EditionData>();
            Objects.Editions.EditionData editionData;

            foreach (DataRow rowTem in EditionData.Rows)
            {
                editionData = new Objects.Editions.EditionData();
                editionData.DataField1 = rowTem["ProjectLabel"].ToString();
                editionData.DataField2 = rowTem["PatientCode"].ToString();
                editionData.DataField3 = rowTem["DoctorName"].ToString();
                editionData.DataField4 = rowTem["FollowupLabel"].ToString();
                editionData.DataField5 = Convert.ToDateTime(rowTem["InitialFollowupDate"]).ToShortDateString();
                editionData.DataField6 = rowTem["OfferedQuantity"].ToString();
                // The quantity is kept both as text for display and as an int.
                editionData.IntDataField1 = Convert.ToInt32(rowTem["OfferedQuantity"]);
                editionData.DataField10 = Profile.Theme;
                myListPointsDeSuture.Add(editionData);
            }

            return myListPointsDeSuture;
        }

        /// <summary>
        /// Selects a row on the current page and syncs the page index with Session. An index at or
        /// past the page's row count falls back to 0; for example, 7 with 5 rows becomes 0.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= this.GVEdition.Rows.Count)
                value = 0;

            this.GVEdition.SelectedIndex = value;
            Session["EchantillonsByPatientCurrentIndex"] = (value);

            // A stored page still inside PageCount is restored. Otherwise the grid's own index is
            // written back; for example, a stored page 4 after a filter leaves 3 pages.
            if ((int)Session["EchantillonsByPatientCurrentPageIndex"] < this.GVEdition.PageCount)

                this.GVEdition.PageIndex = (int)Session["EchantillonsByPatientCurrentPageIndex"];
            else
                Session["EchantillonsByPatientCurrentPageIndex"] = this.GVEdition.PageIndex;

            // Binds again so the page index just assigned takes effect, then refreshes the item
            // label.
            BindData();
            FillLblCurrentItem();
        }

        /// <summary>
        /// A header without a selection type is rebuilt before the query. The query then uses the
        /// header's codes and the stored period, with empty strings for its optional criteria.
        /// </summary>
        private void InitializeSessionList()
        {
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
            {
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", this.EditionNumTreat, this.SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
            }

            EditionData = BLL.EditionManager.EditionDataList(this.EditionNumTreat, this.EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy
            , "", "", "",
             "", "", "", BeginPeriod, EndPeriod, Profile.Culture);
        }

        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        #region Navigation
        /// <summary>
        /// Goes back one page unless already on the first; FillPageGrid then selects that page's
        /// first row.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["EchantillonsByPatientCurrentPageIndex"] != 0)
            {
                Session["EchantillonsByPatientCurrentPageIndex"] = (int)Session["EchantillonsByPatientCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Stops on the last page. With no data PageCount - 1 is -1, so the index moves to 1 and
        /// InitializeSession then resets it to the grid's page index.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["EchantillonsByPatientCurrentPageIndex"] != this.GVEdition.PageCount - 1)
            {
                Session["EchantillonsByPatientCurrentPageIndex"] = (int)Session["EchantillonsByPatientCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Jumps to the first page and selects its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["EchantillonsByPatientCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Moves one row up within the current page. Nothing happens on the first row or when no
        /// row is selected (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (this.GVEdition.SelectedIndex != 0 && this.GVEdition.SelectedIndex != -1)
            {
                InitializeSession(this.GVEdition.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Moves one row down within the current page. From no selection (-1) it selects row 0; on
        /// the last row it does nothing.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (this.GVEdition.SelectedIndex != this.GVEdition.Rows.Count - 1)
            {
                InitializeSession(this.GVEdition.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page unless already there.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["EchantillonsByPatientCurrentPageIndex"] != this.GVEdition.PageCount - 1)
            {
                Session["EchantillonsByPatientCurrentPageIndex"] = this.GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// A page change always selects row 0 of the new page; the status text follows the same
        /// rule as FillGVEdition.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (this.GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + (this.GVEdition.PageIndex).ToString() + " / " + (this.GVEdition.PageCount).ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (this.GVEdition.PageIndex + 1).ToString() + " / " + (this.GVEdition.PageCount).ToString();
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Shows the overall position as the index from Commun.GetIndex plus one, over the total
        /// rows in EditionData. For example, index 12 of 40 rows shows "13 / 40".
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (this.GVEdition.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " +
                    (Objects.Commun.Commun.GetIndex(this.GVEdition, this.GVEdition.SelectedIndex) + 1) + " / "
                    + EditionData.Rows.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
        }

        #endregion Navigation

        /// <summary>
        /// Grants patient access only when the user's AccesCode is exactly "1"; any other value,
        /// including null, denies it.
        /// </summary>
        private void FillHaveAcces()
        {
            Objects.Users.User myUser = new Objects.Users.User();
            myUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);

            if (myUser.AccesCode == "1")
                HaveAcces = true;
            else
            {
                HaveAcces = false;
            }
        }
    }
}
