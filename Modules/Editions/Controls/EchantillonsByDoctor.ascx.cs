/*
 * Shows one user's sample records in a paged, sortable, filterable grid with one row per project,
 * doctor, patient, visit and follow-up date, plus a total of offered quantities, and exports those
 * rows to a report. All state lives in the ASP.NET session: the loaded DataTable, the filter
 * texts, the selection code and period, the access flag, and the selected row and page indexes. On
 * the first request, or when a web part provider connects through Consommation, the control either
 * queries and filters afresh through FilterGVEdition or rebinds the stored table through
 * FillGVEdition, depending on IsExecuted. Navigation buttons change the session row or page index,
 * and InitializeSession then applies it to the grid and rebinds. The keys
 * EchantillonsByDoctorCurrentIndex and EchantillonsByDoctorCurrentPageIndex must already hold int
 * values before FillGVEdition or InitializeSession runs, because they are unboxed without a null
 * check.
 */
using System;
using System.Web.UI;
using System.Data;
using System.Collections.Generic;
using System.Resources;
using System.Web;
using System.Web.SessionState;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using BLL;
using Anthem;
using GridView = AnthemExtensions.GridView;
using TextBox = AnthemExtensions.FilterTextBox;
using Label = Anthem.Label;
using ImageButton = Anthem.ImageButton;
using Panel = Anthem.Panel;

namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Editions_Controls_EchantillonsByDoctor : UserControl
    {
        #region Controls
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        /// <summary>
        /// Moves the selection up one row within the current page (see ImgBtnPrés_Click).
        /// </summary>
        protected Anthem.ImageButton ImgBtnPrés;
        /// <summary>
        /// Moves the selection down one row within the current page (see ImgBtnSuiv_Click).
        /// </summary>
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblNbrItem;
        protected Anthem.Label LblTotalCount;
        /// <summary>
        /// Shows the sum of OfferedQuantity over the filtered rows, and is hidden together with
        /// LblTotalCount when that sum is empty.
        /// </summary>
        protected Anthem.Label LblDataTotalCount;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected AnthemExtensions.FilterTextBox TxtFilterDoctor;
        protected AnthemExtensions.FilterTextBox TxtFilterPatient;
        protected AnthemExtensions.FilterTextBox TxtFilterVisite;
        protected AnthemExtensions.FilterTextBox TxtFilterFollowupDate;
        protected AnthemExtensions.FilterTextBox TxtFilterCount;
        protected AnthemExtensions.GridView GVEdition;
        /// <summary>
        /// Typed view of the ASP.NET profile; its Culture drives every lookup and its Theme drives
        /// row styling and the export rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion
        #region Properties
        
        #region Session

        /// <summary>
        /// Get and set custom session contain clear data booelan value
        /// </summary>
        public bool ClearData
        {
            // On first read the getter stores false in the session, so later reads can unbox
            // without a null check. The key has no control-specific prefix, so any code in the
            // same session that uses "ClearData" shares this value.
            get
            {
                if (Session["ClearData"] != null)
                {
                    return ((bool)Session["ClearData"]);
                }
                else
                {
                    Session["ClearData"] = false;
                    return ((bool)Session["ClearData"]);
                }
            }
            set
            {
                Session["ClearData"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain IsExecuted boolean value
        /// </summary>
        public bool IsExecuted
        {
            // Decides whether Page_Load and Consommation run a fresh query (false) or only rebind
            // the table already in session (true). A missing key is stored as false, so the first
            // visit always queries.
            get
            {
                if (Session["IsExecuted"] != null)
                {
                    return ((bool)Session["IsExecuted"]);
                }
                else
                {
                    Session["IsExecuted"] = false;
                    return ((bool)Session["IsExecuted"]);
                }
            }
            set
            {
                Session["IsExecuted"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain EditionData
        /// </summary>
        public DataTable EditionData
        {
            // When the key is missing, an empty table named "EditionData" is stored and returned,
            // so callers such as Consommation's Rows.Clear act on the instance held in session
            // rather than on a throwaway copy.
            get
            {
                if (Session["C_EditionData0508"] != null)
                {
                    return ((DataTable)Session["C_EditionData0508"]);
                }
                else
                {
                    Session["C_EditionData0508"] = new DataTable("EditionData");
                    return ((DataTable)Session["C_EditionData0508"]);
                }
            }
            set
            {
                Session["C_EditionData0508"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain Edition Code
        /// </summary>
        public string EditionNumTreat
        {
            // Returns an empty string when nothing is stored. Unlike the boolean properties, it
            // does not write that default back.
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
            set
            {
                // Only when a different value replaces an existing one is the cached Objesh header
                // rebuilt, using the new value together with the current SelectionCode, user and
                // culture. On the very first set the session is empty, so no header is built here
                // and the Objesh getter creates it later.
                if (Session["EditionNumTreat"] != null)
                    if (Session["EditionNumTreat"].ToString() != value)
                        // si le code a changer faire un new sur Session["Objesh"]
                        Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value,
                            SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                Session["EditionNumTreat"] = value;
            }
        }

        /// <summary>
        /// Get and set core from edition session
        /// </summary>
        public Objects.Editions.EditSelectionHeader Objesh
        {
            // Lazily builds and caches the selection header from EditionNumTreat, SelectionCode,
            // the current user name and the profile culture. InitializeSessionList reads its
            // SelectionCode, SelectionTypeCode and CreatedBy for the data query, and LstFilter
            // reads its SelectionLabel.
            get
            {
                if (Session["Objesh"] != null)
                {
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                }
                else
                {
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat,
                            SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                }
            }
            set { Session["Objesh"] = value; }
        }

        /// <summary>
        /// Get and set custom session contain SelectionCode
        /// </summary>
        public string SelectionCode
        {
            // Set from the web part provider in Consommation; returns an empty string when unset.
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
            set
            {
                Session["C_SelectionCode"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain the BeginPeriod
        /// </summary>
        public DateTime BeginPeriod
        {
            get
            {
                if (Session["C_BeginPeriod"] != null)
                {
                    return ((DateTime)Session["C_BeginPeriod"]);
                }
                else
                {
                    // 01/01/1999 is the default when no period start was supplied. LstFilter
                    // compares against the same literal and prints an empty cell instead of this
                    // date. Day and month are both 1, so parsing gives the same date in either
                    // day/month order.
                    Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                    return ((DateTime)Session["C_BeginPeriod"]);
                }
            }
            set
            {
                Session["C_BeginPeriod"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain the EndPeriod
        /// </summary>
        public DateTime EndPeriod
        {
            get
            {
                if (Session["C_EndPeriod"] != null)
                {
                    return ((DateTime)Session["C_EndPeriod"]);
                }
                else
                {
                    // 01/01/2040 is the default when no period end was supplied, and LstFilter
                    // treats it as no end date. The same day/month symmetry applies as for
                    // BeginPeriod.
                    Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                    return ((DateTime)Session["C_EndPeriod"]);
                }
            }
            set
            {
                Session["C_EndPeriod"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain TxtFilterProject text value
        /// </summary>
        public string FilterProject
        {
            // This and the next five filter properties hold the last applied text of the matching
            // filter box under "0508"-prefixed keys. FilterGVEdition saves them after each filter,
            // and Consommation writes them back into the boxes. A missing key reads as an empty
            // string.
            get
            {
                if (Session["0508FilterProject"] != null)
                {
                    return Session["0508FilterProject"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["0508FilterProject"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain TxtFilterDoctor text value
        /// </summary>
        public string FilterDoctor
        {
            get
            {
                if (Session["0508FilterDoctor"] != null)
                {
                    return Session["0508FilterDoctor"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["0508FilterDoctor"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain TxtFilterPatient text value
        /// </summary>
        public string FilterPatient
        {
            get
            {
                if (Session["0508FilterPatient"] != null)
                {
                    return Session["0508FilterPatient"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["0508FilterPatient"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain TxtFilterVisite text value
        /// </summary>
        public string FilterVisite
        {
            get
            {
                if (Session["0508FilterVisite"] != null)
                {
                    return Session["0508FilterVisite"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["0508FilterVisite"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain TxtFilterFollowupDate text value
        /// </summary>
        public string FilterFollowupDate
        {
            get
            {
                if (Session["0508FilterFollowupDate"] != null)
                {
                    return Session["0508FilterFollowupDate"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["0508FilterFollowupDate"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain TxtFilterCount text value
        /// </summary>
        public string FilterCount
        {
            get
            {
                if (Session["0508FilterCount"] != null)
                {
                    return Session["0508FilterCount"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["0508FilterCount"] = value;
            }
        }

        /// <summary>
        /// Get and set custom session contain HaveAcces boolean value
        /// </summary>
        public bool HaveAcces
        {
            // Set by FillHaveAcces on the first, non-postback load. When true,
            // InitializeGlobalisation shows grid column 3 instead of column 2, and FilterGVEdition
            // matches the patient filter against PatientInformation instead of PatientCode.
            get
            {
                if (Session["HaveAcces"] != null)
                {
                    return ((bool)Session["HaveAcces"]);
                }
                else
                {
                    Session["HaveAcces"] = false;
                    return ((bool)Session["HaveAcces"]);
                }
            }
            set
            {
                Session["HaveAcces"] = value;
            }
        }

        #endregion

        #region Function

        #region WebPart

        /// <summary>
        /// Create the webconnecte consommation
        /// </summary>
        /// <param name="c">Interface IPartageEditSelection with properties [SelectionCode, SelectionTypeCode, CreatedBy]</param>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Editions.IPartageEditSelection c)
        {
            // Entry point when a web part provider connects. A pending ClearData request wipes the
            // saved filters and the loaded rows, then resets itself to false so the wipe happens
            // once.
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
            // The boxes must be restored before any filtering, because FilterGVEdition reads the
            // text boxes and not the saved properties.
            TxtFilterProject.Text = FilterProject;
            TxtFilterDoctor.Text = FilterDoctor;
            TxtFilterPatient.Text = FilterPatient;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterFollowupDate.Text = FilterFollowupDate;
            TxtFilterCount.Text = FilterCount;
            // The provider's selection code and period are copied only on the first execution.
            // Later calls ignore c and just rebind what is already in session.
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

        /// <summary>
        /// Add hover effect to the ImageButtons
        /// </summary>
        private void AddSabierToControls()
        {
            // Runs on every Page_Load, postbacks included, and applies Commun.AddSurvol to each of
            // the 13 image buttons.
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

        /// <summary>
        /// Fill the globallisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            // Column indexes 0 to 6 must match the grid's column order. Columns 2 and 3 both
            // receive the patient header; exactly one of them stays visible, depending on
            // HaveAcces.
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

        #region Page

        /// <summary>
        /// Load the page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Hover attributes are reapplied on every request, while setup and data loading happen
            // only on the initial GET.
            AddSabierToControls();
            if (!IsPostBack)
            {
                // Ajouter le DatePicker sur le filter TextBox date
                Commun.TextBoxFilterDate(TxtFilterFollowupDate);
                // FillHaveAcces must run before InitializeGlobalisation and FilterGVEdition,
                // because both branch on HaveAcces.
                FillHaveAcces();
                // Page size comes from the parameter looked up by "Code" = "03". Its Value must
                // parse as an int, or Convert.ToInt32 throws. It is set before any binding, so
                // PageCount is computed with it.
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

        /// <summary>
        /// Bind the data to grid EditionData
        /// </summary>
        public void BindData()
        {
            // Always binds the full session table; the grid does the paging. UpdateAfterCallBack
            // makes Anthem re-render the grid in the callback response.
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            GVEdition.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// fill gvEdition
        /// </summary>
        public void FillGVEdition()
        {
            // Rebinds the stored table, restores the selected row from session, and writes the
            // page status. The status is 1-based when rows exist: PageIndex 2 of PageCount 5 shows
            // " Page : 3 / 5". With no rows, the raw values show " Page : 0 / 0".
            BindData();
            InitializeSession(((int)Session["EchantillonsByDoctorCurrentIndex"]));
            if ((GVEdition.Rows.Count == 0))
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            }
            Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterFollowupDate, Unit.Pixel(120), 16);
            FillLblCurrentItem();
        }

        #endregion

        #region Filter

        /// <summary>
        /// Filter the gvEdition
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FilterGVEdition();
        }

        #endregion

        #region Grid

        /// <summary>
        /// Add dynamic mouseEvent to row in grid gvEdition
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVEdition_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
        {
            // Delegates per-row hover and click attributes to Commun, passing this control, the
            // page and the profile theme.
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// Sort the gvEdition
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVEdition_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
        {
            // One direction flag in session is shared by all columns and is flipped before it is
            // used. The first sort turns null into "asc" and then into "desc", so the first click
            // sorts descending and each later click, on any column, reverses the direction.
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
            // Builds a DataView sort such as "DoctorName desc". ToTable stores a sorted copy, so
            // paging, the item counter and the export all follow the new order.
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            EditionData = dv.ToTable();
            InitializeSession((int)Session["EchantillonsByDoctorCurrentIndex"]);
        }

        /// <summary>
        /// Select the current row in grid gvEdition
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVEdition_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
        {
            // Stores the chosen row index in session and rebinds. An index past the current page's
            // row count falls back to 0 in InitializeSession.
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Filter the gvEdition
        /// </summary>
        private void FilterGVEdition()
        {
            // Re-queries first, so each filter applies to the full result set and not to the rows
            // left by the previous filter or sort.
            InitializeSessionList();
            DataView dv = EditionData.DefaultView;
            // "1=1" is a RowFilter expression that matches every row. Each Commun helper receives
            // the current expression and returns the one used by the next step.
            string qString = "1=1";
            qString = Commun.IsEquals(TxtFilterProject, "ProjectLabel", qString);
            qString = Commun.IsEquals(TxtFilterDoctor, "DoctorName", qString);
            if (HaveAcces)
            {
                qString = Commun.IsEquals(TxtFilterPatient, "PatientInformation", qString);
            }
            else
            {
                qString = Commun.IsEquals(TxtFilterPatient, "PatientCode", qString);
            }
            qString = Commun.IsEquals(TxtFilterVisite, "FollowupLabel", qString);
            qString = Commun.IsEqualsDate(TxtFilterFollowupDate, "InitialFollowupDate", qString);
            qString = Commun.IsEqualsNumber(TxtFilterCount, "OfferedQuantity", qString);
            dv.RowFilter = qString;
            // Replaces the session table with the filtered copy, so the total, the paging and the
            // export see only matching rows.
            EditionData = dv.ToTable();
            FillGVEdition();
            if (EditionData.Columns.Contains("OfferedQuantity"))
            {
                // Sum over zero rows yields DBNull, whose ToString is empty, so the labels below
                // are hidden. With quantities 3 and 5 the label shows "8". If the column is
                // absent, the label keeps its previous text.
                LblDataTotalCount.Text = EditionData.Compute("Sum(OfferedQuantity)", string.Empty).ToString();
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
            // Sauvegarder les valeurs des Filtres
            FilterProject = TxtFilterProject.Text;
            FilterDoctor = TxtFilterDoctor.Text;
            FilterPatient = TxtFilterPatient.Text;
            FilterVisite = TxtFilterVisite.Text;
            FilterFollowupDate = TxtFilterFollowupDate.Text;
            FilterCount = TxtFilterCount.Text;
        }

        #endregion

        #region Export

        /// <summary>
        /// Export recherch
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // InitDataExport is called even when there are no rows. The grid is also stored in
            // session under "GridView" before the export window opens.
            List<Objects.Editions.EditionData> lstEdition = ListEdition();
            List<Objects.Editions.EditionFilter> lstFilter = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), lstEdition, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVEdition;
            if (lstEdition.Count != 0)
            {
                // The export window's path is built from Session["SitePath"], which must be set.
                // The script is evaluated on the client through Anthem's callback response.
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Get the file name for the print
        /// </summary>
        /// <returns>string with the result</returns>
        private string GetFileName()
        {
            Commun.ClearTemp(this.Page.User.Identity.Name);
            // Calls Commun.ClearTemp for the user before returning the name, then joins the user
            // name with the page title text after the last colon, skipping two characters. Title
            // "Editions : Samples" for user "user1" gives "user1_Samples". With no colon in the
            // title, the index is -1 + 2 = 1, so only the first character is dropped.
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Get the path (.rpt path)
        /// </summary>
        /// <returns>string with the result</returns>
        private string GetPath()
        {
            // Maps the report file under the virtual site path held in Session["SitePath"].
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/EchantillonsByDoctor.rpt");
        }
        
        /// <summary>
        /// Get the rpt Title
        /// </summary>
        /// <returns>string with the result</returns>
        private string GetTitle()
        {
            // The title label is looked up by a key code made of the Commun constant plus "01", in
            // the "SIMEDITION" references, for the profile culture.
            string keycode = Commun.ECHANTIENTBYDOCTORTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", keycode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Get The List of dataField inf edition fature
        /// </summary>
        /// <returns>List<EditionFilter> with the result</returns>
        private List<Objects.Editions.EditionFilter> LstFilter()
        {
            // The export filter list starts with fixed label/value entries: selection label,
            // selection name, period start label and date, period end label and date, and the
            // user's InterveningName. These are followed by one entry per column holding the
            // current box text.
            Objects.Users.User user = UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
            List<Objects.Editions.EditionFilter> lstFilter = new List<Objects.Editions.EditionFilter>();
            lstFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblPredefinieSelection, "", Objects.Editions.ExportDataType.String, false));
            lstFilter.Add(new Objects.Editions.EditionFilter(Objesh.SelectionLabel, "", Objects.Editions.ExportDataType.String, false));
            lstFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblBeginPeriode, "", Objects.Editions.ExportDataType.String, false));
            // The default 1999 start date is written as an empty entry, so an unset bound prints
            // blank. The end date below follows the same rule.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
            {
                lstFilter.Add(new Objects.Editions.EditionFilter(BeginPeriod.ToShortDateString(), "", Objects.Editions.ExportDataType.String, false));
            }
            else
            {
                lstFilter.Add(new Objects.Editions.EditionFilter("", "", Objects.Editions.ExportDataType.String, false));
            }
            lstFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblEndingPeriode, "", Objects.Editions.ExportDataType.String, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
            {
                lstFilter.Add(new Objects.Editions.EditionFilter(EndPeriod.ToShortDateString(), "", Objects.Editions.ExportDataType.String, false));
            }
            else
            {
                lstFilter.Add(new Objects.Editions.EditionFilter("", "", Objects.Editions.ExportDataType.String, false));
            }
            lstFilter.Add(new Objects.Editions.EditionFilter(user.InterveningName, "", Objects.Editions.ExportDataType.String, false));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterDoctor.Text));
            // Uses column 2's header for the patient filter; columns 2 and 3 carry the same header
            // text.
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterPatient.Text));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[4].HeaderText, TxtFilterVisite.Text));
            // The date and count filters are tagged Date and Number so the export can format them.
            // The other column filters use the constructor without a type.
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[5].HeaderText, TxtFilterFollowupDate.Text, Objects.Editions.ExportDataType.Date));
            lstFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[6].HeaderText, TxtFilterCount.Text, Objects.Editions.ExportDataType.Number));
            return lstFilter;
        }

        /// <summary>
        /// Get The List of dataField and dataKey
        /// </summary>
        /// <returns>List<EditionData> with the result</returns>
        public List<Objects.Editions.EditionData> ListEdition()
        {
            // Maps each row of the current, filtered and sorted table into an export record.
            // DataField3 is always PatientCode, whatever HaveAcces says. Convert.ToDateTime and
            // Convert.ToInt32 throw on DBNull, so every row needs a date and a quantity.
            List<Objects.Editions.EditionData> lstEdition = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData editionData;
            foreach (DataRow dr in EditionData.Rows)
            {
                editionData = new Objects.Editions.EditionData();
                editionData.DataField1 = dr["ProjectLabel"].ToString();
                editionData.DataField2 = dr["DoctorName"].ToString();
                editionData.DataField3 = dr["PatientCode"].ToString();
                editionData.DataField4 = dr["FollowupLabel"].ToString();
                editionData.DataField5 = Convert.ToDateTime(dr["InitialFollowupDate"]).ToShortDateString();
                editionData.DataField6 = dr["OfferedQuantity"].ToString();
                editionData.IntDataField1 = Convert.ToInt32(dr["OfferedQuantity"]);
                editionData.DataField10 = Profile.Theme;
                lstEdition.Add(editionData);
            }
            return lstEdition;
        }
        #endregion

        #region Navigation

        /// <summary>
        /// This function initialize session.
        /// </summary>
        /// <param name="value">it`s the selectedIndex</param>
        private void InitializeSession(int value)
        {
            // Rows.Count is read before this method rebinds, so it counts the rows on the page
            // bound last. With 10 rows, an index of 10 falls back to 0. Negative values pass
            // through unchanged.
            if (value >= GVEdition.Rows.Count)
            {
                value = 0;
            }
            GVEdition.SelectedIndex = value;
            Session["EchantillonsByDoctorCurrentIndex"] = value;
            // A stored page index that is still valid is applied. Otherwise the grid's current
            // index is written back, which keeps the session value within 0 to PageCount - 1.
            if ((int)Session["EchantillonsByDoctorCurrentPageIndex"] < GVEdition.PageCount)
            {
                GVEdition.PageIndex = ((int)Session["EchantillonsByDoctorCurrentPageIndex"]);
            }
            else
            {
                Session["EchantillonsByDoctorCurrentPageIndex"] = GVEdition.PageIndex;
            }
            BindData();
            FillLblCurrentItem();
        }

        /// <summary>
        /// This function initialize the session list
        /// </summary>
        private void InitializeSessionList()
        {
            // The header is rebuilt when it has no selection type, using the current
            // EditionNumTreat and SelectionCode, before its fields feed the query.
            if (String.IsNullOrEmpty(Objesh.SelectionTypeCode))
            {
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
            }
            // Each call replaces the session table with fresh rows for the edition code, selection
            // and period, discarding any earlier filter or sort. EditionNumTreat is passed in both
            // of the first two positions, and the six string arguments are empty.
            EditionData = EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", "", "", "", BeginPeriod, EndPeriod, Profile.Culture);
        }

        /// <summary>
        /// Get label selection criteria to print
        /// </summary>
        /// <returns></returns>
        private string GetFilterLabel()
        {
            // Returns an empty string, so InitDataExport receives no criteria text here.
            return "";
        }

        /// <summary>
        /// Get label selection criteria to print
        /// </summary>
        /// <returns></returns>
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        /// <summary>
        /// This event fire the FillPagedGrid()
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Steps back one page unless already on page 0. FillPageGrid then selects the first
            // row of the new page.
            if ((int)Session["EchantillonsByDoctorCurrentPageIndex"] != 0)
            {
                Session["EchantillonsByDoctorCurrentPageIndex"] = ((int)Session["EchantillonsByDoctorCurrentPageIndex"]) - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// This event fire the FillPagedGrid()
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Advances unless already on the last page. With PageCount 0 the limit is -1, so index
            // 0 becomes 1; InitializeSession then finds 1 is not below 0 and writes the grid's
            // PageIndex back to session.
            if ((int)Session["EchantillonsByDoctorCurrentPageIndex"] != (GVEdition.PageCount - 1))
            {
                Session["EchantillonsByDoctorCurrentPageIndex"] = ((int)Session["EchantillonsByDoctorCurrentPageIndex"]) + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// This event fire the FillPagedGrid()
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Jumps to the first page and selects its first row.
            Session["EchantillonsByDoctorCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// This function initialize current index rows in gvEdition
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Selection moves only within the current page. Nothing happens on the first row (0)
            // or when no row is selected (-1).
            if ((GVEdition.SelectedIndex != 0) && (GVEdition.SelectedIndex != -1))
            {
                InitializeSession(GVEdition.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// This function initialize current index rows in gvEdition
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Stops on the last row of the current page. From -1 on a non-empty page the selection
            // moves to row 0; on an empty page -1 equals Rows.Count - 1, so nothing happens.
            if (GVEdition.SelectedIndex != (GVEdition.Rows.Count - 1))
            {
                InitializeSession(GVEdition.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// This event fire the FillPagedGrid()
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // The PageCount > 0 guard keeps an empty grid from storing -1 as the page index.
            if (GVEdition.PageCount > 0 && (int)Session["EchantillonsByDoctorCurrentPageIndex"] != (GVEdition.PageCount - 1))
            {
                Session["EchantillonsByDoctorCurrentPageIndex"] = (GVEdition.PageCount - 1);
                FillPageGrid();
            }
        }

        /// <summary>
        /// This function fill paged grid.
        /// </summary>
        private void FillPageGrid()
        {
            // Every page change selects row 0 of the target page, then refreshes the status with
            // the same 1-based rule as FillGVEdition.
            InitializeSession(0);
            if ((GVEdition.Rows.Count == 0))
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Fill label with the current item on the gvEdition
        /// </summary>
        private void FillLblCurrentItem()
        {
            // The position is one more than the value Commun.GetIndex returns for the selected
            // row. The total is the full table's row count across all pages, for example "3 / 42".
            // An empty page shows "0 / 0".
            if ((GVEdition.Rows.Count > 0))
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + EditionData.Rows.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
        }
        
        /// <summary>
        /// Fill true or false value in HaveAcces property
        /// </summary>
        private void FillHaveAcces()
        {
            // Loads the current user by name; HaveAcces is true only when AccesCode is exactly
            // "1".
            Objects.Users.User item = new Objects.Users.User();
            item = UserManager.UsersGet("UserName", this.Page.User.Identity.Name, Profile.Culture);
            if (item.AccesCode == "1")
            {
                HaveAcces = true;
            }
            else
            {
                HaveAcces = false;
            }
        }
        #endregion

        #endregion

        #endregion
    }
}
