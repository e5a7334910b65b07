/*
 * Shows a paged, sortable and filterable grid of follow-up rows for one edition selection, and
 * exports those rows to a report. The selection code and period come from a connected web part
 * through Consommation; InitializeSessionList loads the rows through BLL.EditionManager into a
 * DataTable kept in Session. FilterGVEdition narrows that table with a RowFilter built from the
 * seven filter text boxes. FillGVEdition, InitializeSession and BindData then rebind the grid and
 * restore the selected row and page. All state lives in Session so it survives callbacks: the
 * table, filter texts, period, sort direction, row index and page index. The first load runs
 * FilterGVEdition while IsExecuted is false; later loads only redisplay the stored table.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls.WebParts;
using System.Data;
using System.Data.SqlTypes;
using System.Resources;
//Namspaces supplémentaires
using System.IO;
using System.Collections.Generic;
using BLL;
using System.Data.SqlClient;
using Objects.Users;
using Objects.Commun;
using Objects.Editions;
using Anthem;
using AnthemExtensions;


namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Editions_Controls_FollowUpInDAy : UserControl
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
        protected Anthem.Panel PnlMenuEditionDetail;
        protected AnthemExtensions.FilterTextBox TxtFilterProject;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterCoordinator;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterEducator;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterPatient;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterVisite;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterFollowupInitDate;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterFollowupDate;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;
        /// <summary>
        /// Typed access to the current profile; Culture feeds every BLL lookup and Theme feeds row
        /// styling and export rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion
        #region property
        /// <summary>
        /// Indique s'il faut réinitialiser les filtres et les données
        /// </summary>
        public bool ClearData
        {
            // The first read stores false in Session, so every later read finds a bool to cast.
            // The key has no prefix, so any code in the same session that uses the name
            // "ClearData" reads and writes this same flag.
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
            set { Session["ClearData"] = value; }
        }
        /// <summary>
        /// Verifier si c'est l'exécution de la première fois
        /// </summary>
        public bool IsExecuted
        {
            // False until the first load has queried the data. Consommation and Page_Load read it
            // to choose between a full reload through FilterGVEdition and a plain redisplay
            // through FillGVEdition.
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
            set { Session["IsExecuted"] = value; }

        }
        /// <summary>
        /// Base de données des données de l'édition
        /// </summary>
        public DataTable EditionData
        {
            // Lazily stores an empty table named "EditionData" so binding never sees null. The
            // stored table is replaced as a whole by InitializeSessionList, FilterGVEdition and
            // GVEdition_Sorting, not edited row by row.
            get
            {
                if (Session["C_EditionData0505"] != null)
                    return (DataTable)Session["C_EditionData0505"];
                else
                {
                    Session["C_EditionData0505"] = new DataTable("EditionData");
                    return (DataTable)Session["C_EditionData0505"];
                }
            }
            set { Session["C_EditionData0505"] = value; }
        }
        /// <summary>
        /// Numero d'édition
        /// </summary>
        public string EditionNumTreat
        {
            // Returns an empty string until a value has been stored, so callers never get null.
            get
            {
                if (Session["EditionNumTreat"] != null)
                    return Session["EditionNumTreat"].ToString();
                else
                    return "";
            }
            // The selection header is rebuilt only when a value is already stored and the new one
            // differs. For example, stored "A" then set "B" rebuilds Objesh with "B" and the
            // current SelectionCode; setting "B" again does nothing. A first assignment rebuilds
            // nothing; Objesh is then created lazily on its next read.
            set
            {
                if (Session["EditionNumTreat"] != null)
                {
                    if (Session["EditionNumTreat"].ToString() != value)
                    {
                        Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                    }
                }
                Session["EditionNumTreat"] = value;
            }
        }
        /// <summary>
        /// Objet EditSelectionHeader Table SimEditionSelectionHeader
        /// </summary>
        public Objects.Editions.EditSelectionHeader Objesh
        {
            // Built on first read from the current EditionNumTreat, SelectionCode, user name and
            // culture. After that the stored object is reused until EditionNumTreat changes or
            // InitializeSessionList replaces it.
            get
            {
                if (Session["Objesh"] != null)
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                else
                {
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                    return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
                }
            }
            set { Session["Objesh"] = value; }
        }
        /// <summary>
        /// Code de la sélection
        /// </summary>
        public string SelectionCode
        {
            // An empty string stands for no selection code; Consommation sets it from the provider
            // on the first load.
            get
            {
                if (Session["C_SelectionCode"] != null)
                    return Session["C_SelectionCode"].ToString();
                else
                    return "";
            }
            set { Session["C_SelectionCode"] = value; }
        }
        /// <summary>
        /// Début de la période
        /// </summary>
        public DateTime BeginPeriod
        {
            // On first read, stores a fixed default date meaning that no begin date was chosen.
            // LstFilter compares against the same literal to print an empty period. The literal
            // has equal day and month numbers, so parsing it does not depend on the culture's
            // day–month order.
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
            set { Session["C_BeginPeriod"] = value; }
        }
        /// <summary>
        /// Fin de la période
        /// </summary>
        public DateTime EndPeriod
        {
            // Same scheme as BeginPeriod with a fixed far default. LstFilter treats that default
            // as no end date.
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
            set { Session["C_EndPeriod"] = value; }
        }
        /// <summary>
        /// Objets filter
        /// </summary>
        public string FilterProject
        {
            // The seven filter properties hold the texts of the last applied filter. Consommation
            // uses them to refill the text boxes, and each returns an empty string when nothing is
            // stored.
            get
            {
                if (Session["0505FilterProject"] != null)
                    return Session["0505FilterProject"].ToString();
                return "";
            }
            set { Session["0505FilterProject"] = value; }
        }
        public string FilterEducator
        {
            get
            {
                if (Session["0505FilterEducator"] != null)
                    return Session["0505FilterEducator"].ToString();
                return "";
            }
            set { Session["0505FilterEducator"] = value; }

        }
        public string FilterCoordinator
        {
            get
            {
                if (Session["0505FilterCoordinator"] != null)
                    return Session["0505FilterCoordinator"].ToString();
                return "";
            }
            set { Session["0505FilterCoordinator"] = value; }
        }
        public string FilterPatient
        {
            get
            {
                if (Session["0505FilterPatient"] != null)
                    return Session["0505FilterPatient"].ToString();
                return "";
            }
            set { Session["0505FilterPatient"] = value; }
        }
        public string FilterVisite
        {
            get
            {
                if (Session["0505FilterVisite"] != null)
                    return Session["0505FilterVisite"].ToString();
                return "";
            }
            set { Session["0505FilterVisite"] = value; }
        }
        public string FilterFollowupInitDate
        {
            get
            {
                if (Session["0505FilterFollowupInitDate"] != null)
                    return Session["0505FilterFollowupInitDate"].ToString();
                return "";
            }
            set { Session["0505FilterFollowupInitDate"] = value; }
        }
        public string FilterFollowupDate
        {
            get
            {
                if (Session["0505FilterFollowupDate"] != null)
                    return Session["0505FilterFollowupDate"].ToString();
                return "";
            }
            set { Session["0505FilterFollowupDate"] = value; }
        }
        /// <summary>
        /// recuperer et l'afecter
        /// </summary>
        public bool HaveAcces
        {
            // Defaults to false, which hides patient details, until FillHaveAcces sets it on the
            // first non-postback load. It chooses the visible patient column and the field the
            // patient filter searches.
            get
            {
                if (Session["HaveAcces"] != null)
                    return (bool)Session["HaveAcces"];
                else
                {
                    Session["HaveAcces"] = false;
                    return (bool)Session["HaveAcces"];
                }
            }
            set { Session["HaveAcces"] = value; }
        }

        #endregion
        #region connection paramétrage


        /// <summary>
        /// Consumer end of the web part connection. It must refill the filter text boxes before any
        /// call to FilterGVEdition, because that method reads the boxes rather than the properties.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public  void Consommation(Objects.Editions.IPartageEditSelection c)
        {
            // Clearing happens once per request for it: filters and rows are emptied, then the
            // flag is reset so the next call keeps user filters.
            if (ClearData == true)
            {                
                FilterProject = "";
                FilterCoordinator = "";
                FilterEducator = "";
                FilterPatient = "";
                FilterVisite = "";
                FilterFollowupInitDate = "";
                FilterFollowupDate = "";
                EditionData.Rows.Clear();
                ClearData = false;
            }
            // le texte de filter
            TxtFilterProject.Text = FilterProject;
            TxtFilterCoordinator.Text = FilterCoordinator;
            TxtFilterEducator.Text = FilterEducator;
            TxtFilterPatient.Text = FilterPatient;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterFollowupInitDate.Text = FilterFollowupInitDate;
            TxtFilterFollowupDate.Text = FilterFollowupDate;
            // On the first call, the provider's code and period are copied before FilterGVEdition,
            // because InitializeSessionList reads SelectionCode, BeginPeriod and EndPeriod for its
            // query.
            if (IsExecuted == false)
            {
                // Set before loading, so later calls within the session take the redisplay branch
                // even if the load fails.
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

        #region méthodes
        /// <summary>
        /// Ajouter l'effect de la sabière aux controls
        /// </summary>
        private void AddSabierToControls()
        {
            //permet le changement du sourir en appliquant le style css
            Commun.AddSurvol(ImgBtnFilter1);
            // Applies the hover style to all seven filter buttons and the seven navigation and
            // export buttons.
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);
            Commun.AddSurvol(ImgBtnFilter6);
            Commun.AddSurvol(ImgBtnFilter7);

            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);

        }
        /// <summary>
        /// Gérer la globalisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            // Tooltips and headers come from resource files, so they follow the current UI
            // culture.
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;            
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;

            // Column positions are fixed at 0 to 7. Columns 3 and 4 both carry the patient header,
            // and only one of them is shown depending on HaveAcces. LstFilter later reads these
            // header texts to label exported filters.
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblEducator;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblPatient;
            GVEdition.Columns[4].HeaderText = Resources.Editions.LblPatient;
            GVEdition.Columns[5].HeaderText = Resources.Editions.LblVisite;
            GVEdition.Columns[6].HeaderText = Resources.Editions.LblFUPInitDate;
            GVEdition.Columns[7].HeaderText = Resources.Editions.LblFUPDate;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            // Needs FillHaveAcces to have run first, which Page_Load does just before calling this
            // method.
            if (HaveAcces)
            {
                GVEdition.Columns[3].Visible = false;
                GVEdition.Columns[4].Visible = true;
            }
            else
            {
                GVEdition.Columns[3].Visible = true;
                GVEdition.Columns[4].Visible = false;
            }

        }
        #endregion
        #region load
        /// <summary>
        /// Charger la page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, EventArgs e)
        {
            //ajouter le sabier aux control (animation des boutons)
            AddSabierToControls();

            // Setup, access check and the first data load run only on the initial request.
            // Callbacks and postbacks rely on the Session state and the grid's own state.
            if (!IsPostBack)
            {
                //ajouter la fonctionnalité d'ouvrir le calendrier pour sélectionner la date
                Commun.TextBoxFilterDate(TxtFilterFollowupDate);
                // Attaches the calendar picker to both date filter boxes; their texts are later
                // matched with Commun.IsEqualsDate.
                Commun.TextBoxFilterDate(TxtFilterFollowupInitDate);
                //tester si l'utilisateur à le droit de voir l'information concernant les patient
                FillHaveAcces();
                //le nombre de ligne affiché sur la grille
                GVEdition.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                //Gérer la globalisation
                InitializeGlobalisation();
                // When Consommation has already loaded the data in this session, the stored table
                // is shown as it is and the database is not queried again.
                if (!IsExecuted)//si la page est chargée pour la première fois
                    FilterGVEdition();
                else //sinon afficher les données déjà chargées
                    FillGVEdition();
            }
        }
        /// <summary>
        /// Fixer la source des donneés et le fixer dans la grille 
        /// </summary>
        public void BindData()
        {

            // Always binds the whole session table; the GridView's PageIndex picks which rows
            // appear. UpdateAfterCallBack makes the grid render again in the callback response.
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            GVEdition.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Afficher la grille GVEdition
        /// </summary>
        public void FillGVEdition()
        {
            // Binds first so that InitializeSession can compare against the new row count. The
            // cast requires Session["FollowUpInDayCurrentIndex"] to already hold an int.
            BindData();
            InitializeSession((int)Session["FollowUpInDayCurrentIndex"]);//afficher la ligne courante
            // For an empty grid the status shows the raw zero-based PageIndex. Otherwise it is
            // one-based; for example, PageIndex 1 with PageCount 3 reads "Page : 2 / 3".
            if (GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            }
            else
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount;
            // Sets the grid's scroll layout against the filter panel and the last date filter box
            // with fixed pixel widths.
            Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterFollowupDate, Unit.Pixel(100), 16);
            FillLblCurrentItem();
        }
        /// <summary>
        /// Filtrer les données de la grille
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Re-queries the database and applies all seven filters, not only the first.
            FilterGVEdition();
        }        
        #endregion
        #region Gridview Events
        /// <summary>
        /// Mettre les éléments graphiques sur ligne
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Adds hover and click attributes to each bound row, styled for the user's theme.
            Commun.RowAddAttributesSurvole(e, this, Page, Profile.Theme);
        }
        /// <summary>
        /// Quand on clique sur une colonne pour trier par ordre ascendent ou descendant
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            // One direction flag is shared by every column and flips on each sort click. Trace: on
            // the first click it is null, becomes "asc", then flips to "desc", so the first sort
            // is descending.
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";

            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            // The last sort expression is kept in Session; this method does not read it back.
            Session["SortExpression"] = e.SortExpression;
            DataView dv = EditionData.DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();

            // ToTable copies the rows in sorted order into a new table. Later binds and exports
            // see that order even though the new table's DefaultView is unsorted.
            EditionData = dv.ToTable();

            // Reselects the remembered row index on the re-sorted data and rebinds the grid.
            InitializeSession((int)Session["FollowUpInDayCurrentIndex"]);//afficher la ligne courante
        }
        /// <summary>
        /// Quand on sélectionne une ligne dans la grille 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // The new page-relative index is clamped, stored and shown by InitializeSession.
            InitializeSession(e.NewSelectedIndex);

        }
        #endregion
        #region button event
        /// <summary>
        /// filter le données
        /// </summary>
        private void FilterGVEdition()
        {          
                // Reloads from the database on every call, so each filter applies to fresh data
                // instead of narrowing an already filtered table.
                InitializeSessionList();//actualisé le datatable EditionData

                DataView dv = EditionData.DefaultView;
                // Starts from the always-true "1=1", giving a valid expression that each Commun
                // helper receives and returns, possibly extended with its own condition.
                string searchExpression = "1=1";
                 searchExpression = Commun.IsEquals(TxtFilterProject, "ProjectLabel", searchExpression);
                 searchExpression = Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", searchExpression);
                 searchExpression = Commun.IsEquals(TxtFilterEducator, "DestinationInformation", searchExpression);
                // The patient filter searches the same field as the visible patient column: full
                // information with access, the code only without it.
                if (HaveAcces)
                {
                    searchExpression = Commun.IsEquals(TxtFilterPatient, "PatientInformation", searchExpression);
                }
                else
                {
                    searchExpression = Commun.IsEquals(TxtFilterPatient, "PatientCode", searchExpression);
                }
                 searchExpression = Commun.IsEquals(TxtFilterVisite, "FollowupLabel", searchExpression);
                searchExpression = Commun.IsEqualsDate(TxtFilterFollowupInitDate, "InitialFollowupDate", searchExpression);
                searchExpression = Commun.IsEqualsDate(TxtFilterFollowupDate, "FollowupDate", searchExpression);

                // RowFilter only hides rows in the view. ToTable below turns the result into a new
                // table that replaces the session table.
                dv.RowFilter = searchExpression;

                EditionData = dv.ToTable();

                FillGVEdition();

                // Saved after filtering so Consommation can restore these exact texts on the next
                // connection call.
                FilterProject = TxtFilterProject.Text ;
                FilterCoordinator = TxtFilterCoordinator.Text ;
                FilterEducator = TxtFilterEducator.Text ;
                FilterPatient = TxtFilterPatient.Text ;
                FilterVisite = TxtFilterVisite.Text;
                FilterFollowupInitDate = TxtFilterFollowupInitDate.Text ;
                FilterFollowupDate = TxtFilterFollowupDate.Text;
        }
        /// <summary>
        /// Exportation en format PDF, Excel ou Word
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Builds the data rows and the filter description, then passes them to
            // Edition.InitDataExport with the title, report path and file name.
            List<EditionData> LstEdition = ListEdition();

            List<EditionFilter> LstFiltre = LstFilter();

            Objects.Editions.Edition.InitDataExport(GetTitle(), LstEdition, LstFiltre, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            // The grid object itself is stored in Session under the key "GridView".
            Session["GridView"] = GVEdition;

            // The export options popup opens only when there are rows; otherwise an alert is
            // shown. The popup URL is rooted at Session["SitePath"].
            if (LstEdition.Count != 0)
            {
                //Open export option window
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }
        /// <summary>
        /// Obtient le nom du fichier
        /// </summary>
        /// <returns></returns>
        private string GetFileName()
        {
            // Clears the user's temporary files before naming a new one. The name is the user
            // name, "_" and the page title after the last ':' with two characters skipped. For
            // example, user "u1" and title "Editions: Suivi" give "u1_Suivi". A title with no ':'
            // gives LastIndexOf -1, so only its first character is dropped.
            Commun.ClearTemp(Page.User.Identity.Name);

            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }
        /// <summary>
        /// Obtenir le Path source du document
        /// </summary>
        /// <returns></returns>
        private string GetPath()
        {
            // Maps the site-relative report template to a physical path; it needs
            // Session["SitePath"] to be set.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/FollowUpInDay.rpt");
        }
        /// <summary>
        /// Obtient le titre de l'édition
        /// </summary>
        /// <returns></returns>
        private string GetTitle()
        {
            // The edition code is Commun.FUPINDAYTREAT with "01" appended. Its label is looked up
            // in the SIMEDITION references in the user's culture.
            string editionCode = Commun.FUPINDAYTREAT + "01";

            return BLL.CommunManager.ReferencesGetLabel("KeyCode", editionCode, "SIMEDITION", Profile.Culture);
        }
        /// <summary>
        /// Obtenir la liste de filter
        /// </summary>
        /// <returns></returns>
        private List<EditionFilter> LstFilter()
        {
            // Loads the current user to print the user's intervening name in the export header.
            Objects.Users.User objUser = BLL.UserManager.UsersGet("Username", Page.User.Identity.Name, Profile.Culture);

            List<EditionFilter> LstFiltre = new List<EditionFilter>();
            // The first entries hold labels and values as separate items with an empty second
            // argument: selection caption, selection label, begin caption and value, then end
            // caption and value.
            LstFiltre.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.Text, false));
            LstFiltre.Add(new EditionFilter(Objesh.SelectionLabel, "", ExportDataType.Text, false));
            LstFiltre.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.Text, false));
            // The default begin date stands for an unset period, so an empty string is exported in
            // its place.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
                LstFiltre.Add(new EditionFilter(BeginPeriod.ToShortDateString(), "", ExportDataType.Text, false));
            else
                LstFiltre.Add(new EditionFilter("", "", ExportDataType.Text, false));
            LstFiltre.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.Text, false));
            // Same rule for the default end date.
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
                LstFiltre.Add(new EditionFilter(EndPeriod.ToShortDateString(), "", ExportDataType.Text, false));
            else
                LstFiltre.Add(new EditionFilter("", "", ExportDataType.Text, false));
            LstFiltre.Add(new EditionFilter(objUser.InterveningName, "", ExportDataType.Text, false));
            // Each grid filter is labelled with its column header, so InitializeGlobalisation must
            // have set those headers.
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterEducator.Text));
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterPatient.Text));
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[5].HeaderText, TxtFilterVisite.Text));
            // The two date filters are marked as Date so the export can treat them as dates rather
            // than text.
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[6].HeaderText, TxtFilterFollowupInitDate.Text, ExportDataType.Date));            
            LstFiltre.Add(new EditionFilter(GVEdition.Columns[7].HeaderText, TxtFilterFollowupDate.Text, ExportDataType.Date));
            return LstFiltre;
        }
        /// <summary>
        /// Obtenier une liste des données à exporter
        /// </summary>
        /// <returns></returns>
        public List<EditionData> ListEdition()
        {
            // Maps each row of the current session table, which is already filtered and sorted, to
            // an EditionData. DataField1 to 7 follow the grid column order, using the patient
            // code, and DataField10 carries the theme.
            List<EditionData> LstEdition = new List<EditionData>();
            EditionData objEdition;
            foreach (DataRow row in EditionData.Rows)
            {
                objEdition = new EditionData();
                objEdition.DataField1 = row["ProjectLabel"].ToString();
                objEdition.DataField2 = row["InitialSourceInformation"].ToString();
                objEdition.DataField3 = row["DestinationInformation"].ToString();
                objEdition.DataField4 = row["PatientCode"].ToString();
                objEdition.DataField5 = row["FollowupLabel"].ToString();
                // Dates are reformatted as short dates in the current culture, and
                // Convert.ToDateTime needs a date value in both date columns.
                objEdition.DataField6 = Convert.ToDateTime(row["InitialFollowupDate"]).ToShortDateString();
                objEdition.DataField7 = Convert.ToDateTime(row["FollowupDate"]).ToShortDateString();
                objEdition.DataField10 = Profile.Theme;
                LstEdition.Add(objEdition);
            }
            return LstEdition;
        }
        #endregion
        #region pagination
        /// <summary>
        /// affecter l'index de session
        /// </summary>
        /// <param name="value"></param>
        private void InitializeSession(Int32 value)
        {
            // Clamps an index beyond the current rows back to 0. For example, with 5 rows on the
            // page, 7 becomes 0. The count is the page before this method's rebind.
            if (value >= GVEdition.Rows.Count)
                value = 0;
            GVEdition.SelectedIndex = value;
            Session["FollowUpInDayCurrentIndex"] = value;
            // The stored page is used only if it still exists. For example, if the stored page is
            // 4 but filtering left PageCount at 2, the grid's current PageIndex is written back to
            // Session instead.
            if ((int)Session["FollowUpInDayCurrentPageIndex"] < GVEdition.PageCount)
            {
                GVEdition.PageIndex = (int)Session["FollowUpInDayCurrentPageIndex"];
            }
            else
            {
                Session["FollowUpInDayCurrentPageIndex"] = GVEdition.PageIndex;
            }
            // Rebinds so the new SelectedIndex and PageIndex take effect, then refreshes the item
            // counter.
            BindData();
            FillLblCurrentItem();
        }
        /// <summary>
        /// Actualiser les données de la requête
        /// </summary>
        private void InitializeSessionList()
        {
            // An empty selection type means the cached header is not usable, so it is rebuilt from
            // the current edition number and selection code.
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
            // EditionNumTreat is passed twice. The six empty strings leave those criteria blank,
            // and the period limits the rows returned.
            EditionData = BLL.EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", "", "", "", BeginPeriod, EndPeriod, Profile.Culture);
        }
        /// <summary>
        /// Obtenir le filter en format labels
        /// </summary>
        /// <returns></returns>
        private string GetFilterLabel()
        {
            // Returns an empty string, so the export receives no filter label text.
            return "";
        }
        /// <summary>
        /// Obtenier le Filter en format PDF
        /// </summary>
        /// <returns></returns>
        private string GetFilterLabelForPDF()
        {
            // Also returns an empty string for the PDF filter label.
            return "";
        }
        //Pagination 
        #region Button Event
        /// <summary>
        /// Page précédente
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Moves back one page unless already on the first page; FillPageGrid then selects the
            // first row.
            if ((int)Session["FollowUpInDayCurrentPageIndex"] != 0)
            {
                Session["FollowUpInDayCurrentPageIndex"] = (int)Session["FollowUpInDayCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Page suivante
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Moves forward unless on the last page, whose index is PageCount - 1.
            if ((int)Session["FollowUpInDayCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["FollowUpInDayCurrentPageIndex"] = (int)Session["FollowUpInDayCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Première page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {

            // Jumps to the first page unconditionally.
            Session["FollowUpInDayCurrentPageIndex"] = 0;
            FillPageGrid();

        }
        /// <summary>
        /// l'article précédent sur la page courant
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves up one row on the current page. Nothing happens on the first row or when no
            // row is selected (-1).
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
                InitializeSession(GVEdition.SelectedIndex - 1);
        }
        /// <summary>
        /// l'article suivant sur la page courant
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves down one row unless the last row of the current page is selected; it does not
            // cross to the next page.
            if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
                InitializeSession(GVEdition.SelectedIndex + 1);

        }
        /// <summary>
        /// Dernière page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {

            // Jumps to the last page unless already there.
            if ((int)Session["FollowUpInDayCurrentPageIndex"] != GVEdition.PageCount - 1)
            {
                Session["FollowUpInDayCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Fixer le status après la pagination
        /// </summary>
        private void FillPageGrid()
        {
            // Selects the first row and applies the page index just stored in Session, then
            // rewrites the status with the same rule as FillGVEdition.
            InitializeSession(0);
            if (GVEdition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            }
            else
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount;
            FillLblCurrentItem();
        }
        /// <summary>
        /// Remplir la valeur en cours de lignée
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVEdition.Rows.Count > 0)
            {
                // Commun.GetIndex maps the selected row through the grid, and one is added for
                // one-based display. The total is the row count of the whole session table, not of
                // the current page.
                LblNbrItem.Text = Resources.Commun.LblCurrentItem+" " + (Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + (EditionData.Rows.Count);
            }
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem +" " + 0 + " / " + 0 + " ";
        }
        #endregion
        #endregion
        #region Security
        /// <summary>
        /// Recupérer si l'utilisateur à le droit de voir les données du patient
        /// </summary>
        private void FillHaveAcces()
        {
            // Access to patient details is granted only when the user's AccesCode is exactly "1";
            // any other value, empty included, hides them.
            Objects.Users.User objUser = new Objects.Users.User();
            objUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            if (objUser.AccesCode == "1")
                HaveAcces = true;
            else
                HaveAcces = false;
        }
        #endregion
    }
}
