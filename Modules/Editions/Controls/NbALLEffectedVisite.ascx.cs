/*
 * Shows a paged, filterable grid of rows holding a Count column next to project, coordinator,
 * educator, doctor, follow-up and visit-type columns, and exports it as a report. Its state lives
 * in the ASP.NET session: the loaded DataTable, the selection header, the period bounds, the
 * filter texts, and the page and row position. On the first run, through either the web-part
 * consumer method or the first page load, FilterGVEdition reloads from the business layer, applies
 * the text-box filters and rebinds. Once IsExecuted is set, later runs call FillGVEdition, which
 * only rebinds the cached table. The navigation buttons change the stored page or row index before
 * rebinding, and the export handler turns the current table and filters into lists and opens an
 * options pop-up.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Microsoft.VisualBasic;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using Anthem;
using AnthemExtensions;

namespace Modules.Editions.Controls
{
    public partial class Modules_Editions_Controls_NbALLEffectedVisite : System.Web.UI.UserControl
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
        protected AnthemExtensions.FilterTextBox TxtFilterDoctor;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterVisite;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterTypeVisite;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterNbVisite;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;
        /// <summary>
        /// Typed access to the current user's profile; its Culture feeds the business calls and its
        /// Theme feeds row styling and the export rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion
        #region Enumeration
        /// <summary>
        /// Session flag that makes the next Consommation call wipe the stored filters and rows.
        /// Reading it when absent stores and returns false, and Consommation sets it back to false
        /// after clearing.
        /// </summary>
        public bool ClearData
        {
            set { Session["ClearData"] = value; }
            get
            {
                if (Session["ClearData"] != null)
                    return (Boolean)Session["ClearData"];
                else
                {
                    Session["ClearData"] = false;
                    return (Boolean)Session["ClearData"];
                }
            }
        }

        /// <summary>
        /// Session flag for whether data has been loaded in this session. False sends Consommation
        /// and Page_Load to FilterGVEdition for a full reload; true sends them to FillGVEdition to
        /// rebind the cached table. Reading it when absent stores and returns false.
        /// </summary>
        public bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null)
                    return (Boolean)Session["IsExecuted"];
                else
                {
                    Session["IsExecuted"] = false;
                    return (Boolean)Session["IsExecuted"];
                }
            }
            set { Session["IsExecuted"] = value; }
        }

        /// <summary>
        /// Working table bound to the grid, kept in session. Filtering and sorting replace it with
        /// a new table instead of editing rows. When absent, an empty table named EditionData is
        /// stored and returned, so readers never get null.
        /// </summary>
        public DataTable EditionData
        {
            set { Session["C_EditionData0504"] = value; }
            get
            {

                if (Session["C_EditionData0504"] != null)
                    return (DataTable)Session["C_EditionData0504"];
                else
                {
                    Session["C_EditionData0504"] = new DataTable("EditionData");
                    return (DataTable)Session["C_EditionData0504"];
                }
            }
        }

        /// <summary>
        /// The selection header is rebuilt only when a value is already stored and the new one
        /// differs. It is built from the new value, the current SelectionCode, the user name and
        /// the culture. The first assignment leaves Objesh alone, so it is built lazily later. The
        /// getter returns "" when nothing is stored.
        /// </summary>
        public string EditionNumTreat
        {
            set
            {
                if ((Session["EditionNumTreat"] != null) && (Session["EditionNumTreat"].ToString() != value))
                {
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode, this.Page.User.Identity.Name, this.Profile.Culture);
                }

                Session["EditionNumTreat"] = value;

            }
            get 
            {
                if (Session["EditionNumTreat"] != null)
                    return Session["EditionNumTreat"].ToString();
                else
                    return "";
            }
        }

        /// <summary>
        /// Selection header used by the data query and the export header. It is built on first read
        /// from EditionNumTreat and SelectionCode, so those should hold their values before it is
        /// first read.
        /// </summary>
        public Objects.Editions.EditSelectionHeader Objesh
        {
            set { Session["Objesh"] = value; }
            get
            {
                if (Session["Objesh"] != null)
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                else
                {
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, this.Profile.Culture);
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                }
            }

        }
        
        /// <summary>
        /// Selection code copied from the connection provider on the first Consommation call; reads
        /// "" when unset.
        /// </summary>
        public string SelectionCode
        {
            set { Session["C_SelectionCode"] = value; }
            get
            {
                if (Session["C_SelectionCode"] != null)
                    return Session["C_SelectionCode"].ToString();
                else
                    return "";
            }
        }

        /// <summary>
        /// When unset, 01/01/1999 is stored. Day and month are both 01, so culture order cannot
        /// change it. LstFilter treats this exact value as no start bound.
        /// </summary>
        public DateTime BeginPeriod
        {
            set { Session["C_BeginPeriod"] = value; }

            get
            {
                if (Session["C_BeginPeriod"] != null)
                    return (DateTime)Session["C_BeginPeriod"];
                else
                {
                    Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                    return (DateTime)Session["C_BeginPeriod"];
                }
            }
        }

        /// <summary>
        /// Same pattern, with 01/01/2040 as the value LstFilter treats as no end bound.
        /// </summary>
        public DateTime EndPeriod
        {
            set { Session["C_EndPeriod"] = value; }

            get
            {
                if (Session["C_EndPeriod"] != null)
                    return (DateTime)Session["C_EndPeriod"];
                else
                {
                    Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                    return (DateTime)Session["C_EndPeriod"];
                }
            }
        }

        /// <summary>
        /// The seven Filter properties hold the filter box texts under session keys prefixed 0504.
        /// FilterGVEdition saves them after each run, and Consommation writes them back into the
        /// boxes. Each reads "" when absent.
        /// </summary>
        public string FilterProject
        {
            set { Session["0504FilterProject"] = value; }

            get
            {
                if (Session["0504FilterProject"] != null)
                    return Session["0504FilterProject"].ToString();
                else
                    return "";
            }
        }

        public string FilterEducator
        {
            set { Session["0504FilterEducator"] = value; }

            get
            {
                if (Session["0504FilterEducator"] != null)
                    return Session["0504FilterEducator"].ToString();
                else
                    return "";
            }
        }

        public string FilterCoordinator
        {
            set { Session["0504FilterCoordinator"] = value; }

            get
            {
                if (Session["0504FilterCoordinator"] != null)
                    return Session["0504FilterCoordinator"].ToString();
                else
                    return "";
            }
        }

        public string FilterDoctor
        {
            set { Session["0504FilterDoctor"] = value; }

            get
            {
                if (Session["0504FilterDoctor"] != null)
                    return Session["0504FilterDoctor"].ToString();
                else
                    return "";
            }
        }

        public string FilterVisite
        {
            set { Session["0504FilterVisite"] = value; }

            get
            {
                if (Session["0504FilterVisite"] != null)
                    return Session["0504FilterVisite"].ToString();
                else
                    return "";
            }
        }

        public string FilterVisiteType
        {
            set { Session["0504FilterVisiteType"] = value; }

            get
            {
                if (Session["0504FilterVisiteType"] != null)
                    return Session["0504FilterVisiteType"].ToString();
                else
                    return "";
            }
        }

        public string FilterNbV0
        {
            set { Session["0504FilterNbV0"] = value; }

            get
            {
                if (Session["0504FilterNbV0"] != null)
                    return Session["0504FilterNbV0"].ToString();
                else
                    return "";
            }
        }
        #endregion

        #region ConnectionConsumer
        /// <summary>
        /// Consumer end of the "FournisseurConsommateur" web-part connection. The order matters: a
        /// pending clear runs first, then the boxes are restored so that FilterGVEdition applies
        /// the saved filters, then the handler either loads or rebinds.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Editions.IPartageEditSelection c)
        {
            // A pending clear empties the saved filters and clears the rows of the session table
            // in place. It also hides the total labels and resets the flag, so the clear runs
            // once.
            if (ClearData)
            {
                FilterProject = "";
                FilterCoordinator = "";
                FilterEducator = "";
                FilterDoctor = "";
                FilterVisite = "";
                FilterVisiteType = "";
                FilterNbV0 = "";
                EditionData.Rows.Clear();
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
                ClearData = false;
            }
            // Saved filters go back into the boxes because FilterGVEdition reads the boxes, not
            // the session values.
            TxtFilterProject.Text = FilterProject;
            TxtFilterCoordinator.Text = FilterCoordinator;
            TxtFilterEducator.Text = FilterEducator;
            TxtFilterDoctor.Text = FilterDoctor;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterTypeVisite.Text = FilterVisiteType;
            TxtFilterNbVisite.Text = FilterNbV0;

            // Only the first call copies the selection code and period from the provider and
            // reloads. IsExecuted is set before the load. While it stays true, later calls ignore
            // the provider's values and only rebind the cached table.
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
        #endregion

        #region Samplier
        /// <summary>
        /// Passes each filter, export and navigation button to Commun.AddSurvol; Page_Load calls
        /// this on every request, not only the first.
        /// </summary>
        private void AddSabierToControls()
        {

            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter6);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter7);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        } 
        #endregion

        #region Private Methodes
        /// <summary>
        /// Column indexes 0 to 6 must match the grid's column order. LstFilter reads these same
        /// header texts back for the export header.
        /// </summary>
        private void InitializeGlobalisation()
        {
            //Labels
            LblTotalNbV0.Text = Resources.Editions.LblTotalNbVisite;


            //Filters tooltip
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;

            //GVEdition
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblEducator;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblDoctor;
            GVEdition.Columns[4].HeaderText = Resources.Editions.LblVisite;
            GVEdition.Columns[5].HeaderText = Resources.Editions.LblTypeVisite;
            GVEdition.Columns[6].HeaderText = Resources.Editions.LblNbVisite;


            //Command tools tip
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }
        #endregion

        #region Page Event
        /// <summary>
        /// Postbacks only reattach the button effects; the event handlers do the rebinding. The
        /// first load sets the page size and localised texts, then loads or rebinds depending on
        /// IsExecuted.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            this.AddSabierToControls();

            if (!IsPostBack)
            {
                //Assign page size for grid view                
                GVEdition.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                this.InitializeGlobalisation();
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
        #endregion

        #region GridViewEvent
        /// <summary>
        /// UpdateAfterCallBack marks the Anthem grid for re-rendering in the callback response, so
        /// the rebound rows show without a full postback.
        /// </summary>
        public void BindData()
        {
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            GVEdition.UpdateAfterCallBack = true;
        }

        public void FillGVEdition()
        {
            BindData();
            // The unboxing cast needs the current-index session key to already hold an int.
            // InitializeSession then restores the stored row and page and rebinds.
            InitializeSession((int)Session["NbALLEffectedVisiteCurrentIndex"]);
            // With rows, the page number is shown one-based: PageIndex 2 of 5 pages gives "Page :
            // 3 / 5". With no rows, the raw index is shown.
            if (GVEdition.Rows.Count == 0)
                //Fill LblStatus
                LblStatus.Text = " Page : " + (GVEdition.PageIndex).ToString() + " / " + GVEdition.PageCount.ToString();
            else
                //Fill LblStatus
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            Objects.Commun.Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterNbVisite, Unit.Pixel(100), 16);
            FillLblCurrentItem();
        }

        #region ImageButtonEventHandler
        /// <summary>
        /// Runs the full reload from the business layer followed by filtering with all seven boxes,
        /// not only the box next to this button.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }
        #endregion

        #region GridViewEventHandler
        /// <summary>
        /// Hands every bound row to Commun.RowAddAttributesSurvole along with the user's theme.
        /// </summary>
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }

        /// <summary>
        /// The direction is one session value shared by all columns and flipped on every sort. With
        /// nothing stored it becomes "asc" and is then flipped, so the first sort is descending and
        /// the next ascending. A click on another column continues the alternation.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";

            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            Session["SortExpression"] = e.SortExpression;

            // ToTable builds a sorted copy that replaces the session table, so the order persists
            // through later rebinds, paging and export. InitializeSession then rebinds the grid.
            DataView dataView = EditionData.DefaultView;
            dataView.Sort = e.SortExpression + " " + Session["RefSortDirection"];
            EditionData = dataView.ToTable();
            InitializeSession((int)Session["NbALLEffectedVisiteCurrentIndex"]);
        }

        /// <summary>
        /// The new index goes through InitializeSession, so it is stored in session and the grid is
        /// rebound; an index past the last row falls back to 0.
        /// </summary>
        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        } 
        #endregion 

        #endregion

        #region GridView

        /// <summary>
        /// The unfiltered data is reloaded first because EditionData is overwritten with the
        /// filtered rows below; filtering the stored table instead would narrow the result on every
        /// run.
        /// </summary>
        private void FilterGVEdition()
        {
            InitializeSessionList();
            DataView dataView = EditionData.DefaultView;
            // "1=1" is a RowFilter that keeps every row. It seeds the expression each helper
            // receives and returns. The Count column goes through IsEqualsNumber because it is
            // numeric.
            string filtre = "1=1";
            filtre = Objects.Commun.Commun.IsEquals(TxtFilterProject, "ProjectLabel", filtre);
            filtre = Objects.Commun.Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", filtre);
            filtre = Objects.Commun.Commun.IsEquals(TxtFilterEducator, "DestinationInformation", filtre);
            filtre = Objects.Commun.Commun.IsEquals(TxtFilterDoctor, "DoctorName", filtre);
            filtre = Objects.Commun.Commun.IsEquals(TxtFilterVisite, "FollowupLabel", filtre);
            filtre = Objects.Commun.Commun.IsEquals(TxtFilterTypeVisite, "VisiteTypeLabel", filtre);
            filtre = Objects.Commun.Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", filtre);
            dataView.RowFilter = filtre;

            // ToTable copies only the rows that pass the filter into a new table. That table
            // replaces the session table used by paging, sorting, the counters and export.
            EditionData = dataView.ToTable();

            FillGVEdition();
            // Sum over a table with no rows gives DBNull, whose string is "". So when nothing
            // passes the filter, the check below hides both total labels.
            if (EditionData.Columns.Contains("Count"))
                LblDataTotalNbV0.Text = EditionData.Compute("Sum(Count)", string.Empty).ToString();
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
            // Box texts are saved after the run so Consommation can put them back into the boxes
            // on later requests.
            FilterProject = TxtFilterProject.Text;
            FilterCoordinator = TxtFilterCoordinator.Text;
            FilterEducator = TxtFilterEducator.Text;
            FilterDoctor = TxtFilterDoctor.Text;
            FilterVisite = TxtFilterVisite.Text;
            FilterVisiteType = TxtFilterTypeVisite.Text;
            FilterNbV0 = TxtFilterNbVisite.Text;
        }

        #region Export
        /// <summary>
        /// Builds the row and filter lists and hands them, with the title, report path and file
        /// name, to Edition.InitDataExport; this happens even when there are no rows. The grid is
        /// stored in session under "GridView". The options pop-up opens only when there are rows;
        /// otherwise a no-data alert is shown.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<Objects.Editions.EditionData> lstEdition = ListEdition();
            List<Objects.Editions.EditionFilter> lstFilter = LstFilter();

            Objects.Editions.Edition.InitDataExport(GetTitle(), lstEdition, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVEdition;
            if (lstEdition.Count != 0)
            {
                // The pop-up URL is built from the SitePath session value, so that key must be set
                // before export.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Calls Commun.ClearTemp for the user before naming the file. The name is the user name,
        /// "_", and the page title from two characters after its last colon: "Editions : Visits"
        /// gives "Visits". With no colon, LastIndexOf returns -1 and the name drops the title's
        /// first character.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Resolves the report file on disk under the folder named by the SitePath session value.
        /// </summary>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/NbALLEffectedVisite.rpt");
        }

        /// <summary>
        /// Looks up the reference label whose key code is the NBEFFECTEDVISIEV0TREAT constant
        /// followed by "01", in the "SIMEDITION" group and the user's culture.
        /// </summary>
        private string GetTitle()
        {

            string strKeyCode = Objects.Commun.Commun.NBEFFECTEDVISIEV0TREAT + "01";

            return BLL.CommunManager.ReferencesGetLabel("KeyCode", strKeyCode, "SIMEDITION", Profile.Culture);

        }

        /// <summary>
        /// Builds the export header as an ordered list. First come cells for the selection, the
        /// begin and end period and the user's InterveningName. Then comes one entry per grid
        /// column, pairing its header with the current box text; the Count entry is typed Int.
        /// </summary>
        private List<Objects.Editions.EditionFilter> LstFilter()
        {
            Objects.Users.User usr = BLL.UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
            List<Objects.Editions.EditionFilter> objEditionFilter = new List<Objects.Editions.EditionFilter>();
            objEditionFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblPredefinieSelection, "", Objects.Editions.ExportDataType.String, false));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(Objesh.SelectionLabel, "", Objects.Editions.ExportDataType.String, false));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblBeginPeriode, "", Objects.Editions.ExportDataType.String, false));
            // A default period bound becomes an empty cell, so an unrestricted period shows blank
            // instead of 1999 or 2040.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
                objEditionFilter.Add(new Objects.Editions.EditionFilter(BeginPeriod.ToShortDateString(), "", Objects.Editions.ExportDataType.String, false));
            else
                objEditionFilter.Add(new Objects.Editions.EditionFilter("", "", Objects.Editions.ExportDataType.String, false));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(Resources.Editions.LblEndingPeriode, "", Objects.Editions.ExportDataType.String, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
                objEditionFilter.Add(new Objects.Editions.EditionFilter(EndPeriod.ToShortDateString(), "", Objects.Editions.ExportDataType.String, false));
            else
                objEditionFilter.Add(new Objects.Editions.EditionFilter("", "", Objects.Editions.ExportDataType.String, false));

            objEditionFilter.Add(new Objects.Editions.EditionFilter(usr.InterveningName, "", Objects.Editions.ExportDataType.String, false));

            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterEducator.Text));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterDoctor.Text));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[4].HeaderText, TxtFilterVisite.Text));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[5].HeaderText, TxtFilterTypeVisite.Text));
            objEditionFilter.Add(new Objects.Editions.EditionFilter(GVEdition.Columns[6].HeaderText, TxtFilterNbVisite.Text, Objects.Editions.ExportDataType.Int));
            return objEditionFilter;
        }

        /// <summary>
        /// Maps each row of the session table, already filtered and sorted, to an export row. Six
        /// text columns go in grid order, then Count as text and as an int in IntDataField1, and
        /// the theme in DataField10. Convert.ToInt32 throws if a Count cell is DBNull.
        /// </summary>
        public List<Objects.Editions.EditionData> ListEdition()
        {
            List<Objects.Editions.EditionData> lstEducator = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData objEducator;
            foreach (DataRow dRow in EditionData.Rows)
            {
                objEducator = new Objects.Editions.EditionData();
                objEducator.DataField1 = dRow["ProjectLabel"].ToString();
                objEducator.DataField2 = dRow["InitialSourceInformation"].ToString();
                objEducator.DataField3 = dRow["DestinationInformation"].ToString();
                objEducator.DataField4 = dRow["DoctorName"].ToString();
                objEducator.DataField5 = dRow["FollowupLabel"].ToString();
                objEducator.DataField6 = dRow["VisiteTypeLabel"].ToString();
                objEducator.DataField7 = dRow["Count"].ToString();
                objEducator.IntDataField1 = Convert.ToInt32(dRow["Count"]);
                objEducator.DataField10 = Profile.Theme;
                lstEducator.Add(objEducator);
            }
            return lstEducator;
        }
        #endregion Export

        #region Current Index
        /// <summary>
        /// Clamps the requested row against the grid's rows as last bound, falling back to 0, then
        /// stores it as the selection. The stored page index is applied only when it is below
        /// PageCount; otherwise the grid's current page is written back. The grid is then rebound
        /// and the counter refreshed.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= GVEdition.Rows.Count)
                value = 0;
            GVEdition.SelectedIndex = value;
            Session["NbALLEffectedVisiteCurrentIndex"] = value;
            // For example, a stored page 4 after a filter leaves 2 pages is not applied, and the
            // grid's own PageIndex replaces it. The cast needs the page-index session key to
            // already hold an int.
            if ((int)Session["NbALLEffectedVisiteCurrentPageIndex"] < GVEdition.PageCount)
                GVEdition.PageIndex = (int)Session["NbALLEffectedVisiteCurrentPageIndex"];
            else
                Session["NbALLEffectedVisiteCurrentPageIndex"] = GVEdition.PageIndex;

            BindData();
            FillLblCurrentItem();
        }

        /// <summary>
        /// Rebuilds the selection header when it has no selection type code. It then loads the
        /// full, unfiltered data for EditionNumTreat, the header's codes and the period into the
        /// session table. EditionNumTreat is passed as both of the first two arguments, and the six
        /// filter arguments are left empty.
        /// </summary>
        private void InitializeSessionList()
        {
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, this.Profile.Culture);
            EditionData = BLL.EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", "", "", "", BeginPeriod, EndPeriod, Profile.Culture);  
        }

        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        } 
        #endregion Current Index

        #endregion GridView

        #region Command
        /// <summary>
        /// Page buttons only change the stored page index; FillPageGrid applies it and selects the
        /// first row. This one stops at page 0.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["NbALLEffectedVisiteCurrentPageIndex"] != 0)
            {
                Session["NbALLEffectedVisiteCurrentPageIndex"] = (int)Session["NbALLEffectedVisiteCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Stops at the last page, PageCount - 1.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["NbALLEffectedVisiteCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["NbALLEffectedVisiteCurrentPageIndex"] = (int)Session["NbALLEffectedVisiteCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Jumps to page 0 and rebinds even when already there.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["NbALLEffectedVisiteCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Moves the selection up one row within the current page; it does nothing on the first row
        /// or with no selection (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
                InitializeSession(GVEdition.SelectedIndex - 1);
        }

        /// <summary>
        /// Moves down one row within the page. From no selection (-1) it selects row 0; on the last
        /// row it does nothing.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
                InitializeSession(GVEdition.SelectedIndex + 1);
        }

        /// <summary>
        /// Jumps to the last page unless already there.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["NbALLEffectedVisiteCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["NbALLEffectedVisiteCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Applies the stored page through InitializeSession(0), which also selects the first row,
        /// then refreshes the status label the same way FillGVEdition does.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVEdition.Rows.Count == 0)
                //Fill LblStatus
                LblStatus.Text = " Page : " + (GVEdition.PageIndex).ToString() + " / " + GVEdition.PageCount.ToString();
            else
                //Fill LblStatus
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            FillLblCurrentItem();
        }

        /// <summary>
        /// The position comes from Commun.GetIndex plus one, against the total rows of the session
        /// table across all pages. With no grid rows the counter shows "0 / 0".
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVEdition.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + EditionData.Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }

        #endregion




    }
}
