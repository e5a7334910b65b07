/*
 * Shows a paged, filterable grid that counts visits per project, coordinator, educator, doctor,
 * visit and visit type, and exports it. A provider web part hands over the selection code and
 * period through Consommation, and that call or the first page load runs FilterGVEdition.
 * FilterGVEdition reloads rows from BLL.EditionManager, applies the seven filter boxes, stores the
 * filtered table in session and binds it. Sorting, paging, row moves and export all read that
 * stored table rather than querying again. The current row and page survive postbacks in session
 * keys, and the ClearData and IsExecuted flags decide whether a call resets, queries or only
 * rebinds.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data;
using Objects.Editions;
using Objects.Commun;

namespace  Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Editions_Controls_NbALLEffectedVisiteHorsV0 : System.Web.UI.UserControl
    {

        #region "Contrôles de la page"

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
        /// <summary>
        /// The filter boxes pair with the buttons in declaration order (TxtFilterProject with
        /// ImgBtnFilter1, up to TxtFilterNbVisite with ImgBtnFilter7), and both follow grid columns
        /// 0 to 6 in the same order.
        /// </summary>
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

        #endregion

        #region "Propriétés de la page"

        /// <summary>
        /// Clear Data loaded
        /// </summary>
        public bool ClearData
        {
            // Reading the flag while it is unset stores false, so later reads find the key
            // present.
            get
            {
                // The key has no prefix, so anything in the session that reads or writes the same
                // key name shares this value.
                if ((Session["ClearData"] != null))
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
        /// Flag execution
        /// </summary>
        public bool IsExecuted
        {
            // Starts as false, so the first Consommation call or first page load queries the data,
            // and later calls only rebind the cached table.
            get
            {
                if ((Session["IsExecuted"] != null))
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
        /// Data loaded
        /// </summary>
        public System.Data.DataTable EditionData
       {

            // The filtered and sorted rows live here between requests; a missing entry becomes an
            // empty table, so binding still works before the first query.
            get { if ((Session["C_EditionData0503"] != null)) return (System.Data.DataTable)Session["C_EditionData0503"]; else { Session["C_EditionData0503"] = new DataTable("EditionData"); return (System.Data.DataTable)Session["C_EditionData0503"]; } }
            set { Session["C_EditionData0503"] = value; }
        }

        /// <summary>
        /// NumTreat
        /// </summary>
        public string EditionNumTreat
        {
            get { if ((Session["EditionNumTreat"] != null)) return Session["EditionNumTreat"].ToString(); else return ""; }
            set 
            {
                // The selection header is rebuilt only when a different value replaces an existing
                // one; when the key was unset, the Objesh getter creates the header the first time
                // it is read.
                if (Session["EditionNumTreat"] != null && Session["EditionNumTreat"].ToString() != value)
                {
                    Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                }
                Session["EditionNumTreat"] = value; 
            }
        }

        /// <summary>
        /// Contains Objesh
        /// </summary>
        public Objects.Editions.EditSelectionHeader Objesh
        {
            // Built on first read from EditionNumTreat and SelectionCode, so those should be set
            // before the header is first used.
            get { if ((Session["Objesh"] != null)) return (Objects.Editions.EditSelectionHeader)Session["Objesh"]; else Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture) ; return (Objects.Editions.EditSelectionHeader)Session["Objesh"]; }
            set { Session["Objesh"] = value; }
        }

        /// <summary>
        /// SelectionCode
        /// </summary>
        public string SelectionCode
        {
            get { if ((Session["C_SelectionCode"] != null)) return Session["C_SelectionCode"].ToString(); else return ""; }
            set { Session["C_SelectionCode"] = value; }
        }

        /// <summary>
        /// BeginPeriod
        /// </summary>
        public DateTime BeginPeriod
        {
            // With no period supplied, the query starts from this default date; LstFilter compares
            // against the same literal to print an empty start date, so both must change together.
            get { if ((Session["C_BeginPeriod"] != null)) return (DateTime)Session["C_BeginPeriod"]; else Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999"); return (DateTime)Session["C_BeginPeriod"]; }
            set { Session["C_BeginPeriod"] = value; }
        }

        /// <summary>
        /// EndPeriod
        /// </summary>
        public DateTime EndPeriod
        {
            // Default end of the period; LstFilter uses the same literal to tell a real end date
            // from this default.
            get { if ((Session["C_EndPeriod"] != null)) return (DateTime)Session["C_EndPeriod"]; else Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040"); return (DateTime)Session["C_EndPeriod"]; }
            set { Session["C_EndPeriod"] = value; }
        }

        /// <summary>
        /// FilterProject
        /// </summary>
        public string FilterProject
        {
            // Keeps the project filter text between requests so Consommation can put it back into
            // the box after the grid is rebuilt.
            get { if ((Session["0503FilterProject"] != null)) return Session["0503FilterProject"].ToString(); else return ""; }
            set { Session["0503FilterProject"] = value; }
        }

        /// <summary>
        /// FilterEducator
        /// </summary>
        public string FilterEducator
        {
            get { if ((Session["0503FilterEducator"] != null)) return Session["0503FilterEducator"].ToString(); else return ""; }
            set { Session["0503FilterEducator"] = value; }
        }

        /// <summary>
        /// FilterCoordinator
        /// </summary>
        public string FilterCoordinator
        {
            get { if ((Session["0503FilterCoordinator"] != null)) return Session["0503FilterCoordinator"].ToString(); else return ""; }
            set { Session["0503FilterCoordinator"] = value; }
        }

        /// <summary>
        /// FilterDoctor
        /// </summary>
        public string FilterDoctor
        {
            get { if ((Session["0503FilterDoctor"] != null)) return Session["0503FilterDoctor"].ToString(); else return ""; }
            set { Session["0503FilterDoctor"] = value; }
        }

        /// <summary>
        /// FilterVisite
        /// </summary>
        public string FilterVisite
        {
            get { if ((Session["0503FilterVisite"] != null)) return Session["0503FilterVisite"].ToString(); else return ""; }
            set { Session["0503FilterVisite"] = value; }
        }


        /// <summary>
        /// FilterVisiteType
        /// </summary>
        public string FilterVisiteType
        {
            get { if ((Session["0503FilterVisiteType"] != null)) return Session["0503FilterVisiteType"].ToString(); else return ""; }
            set { Session["0503FilterVisiteType"] = value; }
        }

        /// <summary>
        /// FilterNbV0
        /// </summary>
        public string FilterNbV0
        {
            get { if ((Session["0503FilterNbV0"] != null)) return Session["0503FilterNbV0"].ToString(); else return ""; }
            set { Session["0503FilterNbV0"] = value; }
        }

        #endregion

        /// <summary>
        /// Consommateur
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            // A set ClearData flag wipes the saved filters, the cached rows and the total labels
            // once, then lowers itself so the next call keeps the user's state.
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
            // The boxes are refilled from session before any query, because FilterGVEdition reads
            // the boxes and not the saved strings.
            TxtFilterProject.Text = FilterProject;
            TxtFilterCoordinator.Text = FilterCoordinator;
            TxtFilterEducator.Text = FilterEducator;
            TxtFilterDoctor.Text = FilterDoctor;
            TxtFilterVisite.Text = FilterVisite;
            TxtFilterTypeVisite.Text = FilterVisiteType;
            TxtFilterNbVisite.Text = FilterNbV0;
            // The selection and period must be copied from the provider before FilterGVEdition,
            // since InitializeSessionList builds its query from them; later calls reuse the cached
            // table through FillGVEdition.
            if (!IsExecuted)
            {
                IsExecuted = true;
                SelectionCode = c.SelectionCode;
                BeginPeriod = c.BeginPeriod;
                EndPeriod = c.EndPeriod;
                FilterGVEdition();
            }
            else FillGVEdition();
        }

        #region Methodes partages

        /// <summary>
        /// Ajoute le survol des boutons
        /// </summary>
        private void AddZentevelToControls()
        {
            // Runs on every request in Page_Load, so the hover behaviour is added again to each
            // navigation, filter and export button after every postback.
            Commun.AddSurvol(ImgBtnFilter1);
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
        /// Initialisation des textes globaux
        /// </summary>
        private void InitializeGlobalisation()
        {
            LblTotalNbV0.Text = Resources.Editions.LblTotalNbVisite;

            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
            // Column headers are set by index, so reordering the grid columns means changing these
            // indexes and the ones read in LstFilter.
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblEducator;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblDoctor;
            GVEdition.Columns[4].HeaderText = Resources.Editions.LblVisite;
            GVEdition.Columns[5].HeaderText = Resources.Editions.LblTypeVisite;
            GVEdition.Columns[6].HeaderText = Resources.Editions.LblNbVisite;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }

        #endregion

        #region Methodes evenements


        protected void Page_Load(object sender, EventArgs e)
        {
            AddZentevelToControls();
            if (!IsPostBack)
            {
                // The page size is read from a stored application parameter, and only on the first
                // load, since the grid keeps it across postbacks.
                GVEdition.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value); ;
                //Globalization
                InitializeGlobalisation();

                // Queries only if nothing has run yet in this session; otherwise the cached table
                // is shown again with its saved row and page.
                if (!IsExecuted)
                    FilterGVEdition();
                else
                    FillGVEdition();
            }
        }

        public void BindData()
        {
            // Binds the session table, so the grid shows whatever filtering and sorting was last
            // applied to EditionData.
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            // Marks the grid to be re-rendered in the callback response, so the new rows reach the
            // browser without a full page reload.
            GVEdition.UpdateAfterCallBack = true;
        }

        public void FillGVEdition()
        {
            BindData();
            // Puts the selection back on the row index saved in session, which also restores the
            // saved page and binds again.
            InitializeSession((int)Session["NbALLEffectedVisiteHorsV0CurrentIndex"]);

           
            // Affichage des éléments: Filtre et position sur la grille
            if (((GridView)GVEdition).Rows.Count == 0)
                LblStatus.Text = " Page : " + ((GridView)GVEdition).PageIndex.ToString() + " / " + ((GridView)GVEdition).PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (((GridView)GVEdition).PageIndex + 1).ToString() + " / " + ((GridView)GVEdition).PageCount.ToString();

            // Passes the grid, the filter panel, the last filter box and fixed sizes to
            // Commun.ShowScroll to lay out the scrolling area.
            Commun.ShowScroll(GVEdition, new Unit(976), PnlFilter, TxtFilterNbVisite, new Unit(100), 16);

            FillLblCurrentItem();
        }

        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Runs the whole query again from the database and then applies every filter box, not
            // only the one next to this button.
            FilterGVEdition();
        }

        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Each bound row gets its hover attributes from Commun using the user's theme.
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }

        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            
            //création du tri
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";

            // The direction flips on every sort, whatever column is clicked; with no saved
            // direction it is first set to "asc" and then flipped, so the first click sorts
            // descending.
            if (Session["RefSortDirection"].ToString() .Equals ("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";


            Session["SortExpression"] = e.SortExpression;
            DataView dv = EditionData.DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            // The sorted view is copied into a new table that replaces the session table, so
            // paging, export and later binds keep this order.
            EditionData = dv.ToTable();
            // Rebinds with the saved row index so the sorted data appears with the same row
            // selected.
            InitializeSession((int)Session["NbALLEffectedVisiteHorsV0CurrentIndex"]);


        }

        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            //on recupere les données de la ligne selectionné
            InitializeSession(e.NewSelectedIndex);
        }

        #endregion

        #region Methodes internes

        /// <summary>
        /// Recherche la liste des Editions remontées en fonction des parametres du controles
        /// </summary>
        private void FilterGVEdition()
        {
            // Starts from a fresh database load each time, so filters always apply to the full
            // result set and never to rows already filtered.
            InitializeSessionList();
            DataView EditionDataView = EditionData.DefaultView;
            // "1=1" is a condition that every row meets, so each Commun call can extend it with
            // further conditions; an empty box leaves it matching every row.
            string filter = "1=1";
            filter = Commun.IsEquals(TxtFilterProject, "ProjectLabel", filter);
            filter = Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", filter);
            filter = Commun.IsEquals(TxtFilterEducator, "DestinationInformation", filter);
            filter = Commun.IsEquals(TxtFilterDoctor, "DoctorName", filter);
            filter = Commun.IsEquals(TxtFilterVisite, "FollowupLabel", filter);
            filter = Commun.IsEquals(TxtFilterTypeVisite, "VisiteTypeLabel", filter);
            // The visit count column is filtered through the number variant, while the six other
            // columns use the text variant.
            filter = Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", filter);
            EditionDataView.RowFilter = filter;

            // Replaces the session table with only the rows that pass the filter, so the grid, the
            // totals, the row counter and the export all see the same rows.
            EditionData = EditionDataView.ToTable();

            FillGVEdition();

            // Lecture des totaux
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

            // The box values are saved only after a filter run, so text typed without running the
            // filter is not kept across requests.
            FilterProject = TxtFilterProject.Text;
            FilterCoordinator = TxtFilterCoordinator.Text;
            FilterEducator = TxtFilterEducator.Text;
            FilterDoctor = TxtFilterDoctor.Text;
            FilterVisite = TxtFilterVisite.Text;
            FilterVisiteType = TxtFilterTypeVisite.Text;
            FilterNbV0 = TxtFilterNbVisite.Text;
        }

        /// <summary>
        /// Execution de l'impression de la grille d'édition
        /// </summary>

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // Récupération de la liste des données
            List<EditionData> listeEdit = ListEdition();
            //Récupération de la liste des filtres
            List<EditionFilter> listeFilter = LstFilter();
            // Initialisation de l'export libre
            Edition.InitDataExport(GetTitle(), listeEdit, listeFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            // The grid instance is put in session under "GridView" for the export option window to
            // read.
            Session["GridView"] = GVEdition;
            // si il y a des données, on poursuit
            if (listeEdit.Count != 0)
            {
                // The option window opens under the site path held in session, so that key must be
                // set before export.
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
            else
            {
                // An empty filtered table gives an alert instead of the export window.
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Retourne le nom du fichier 
        /// </summary>
        /// <returns></returns>

        private string GetFileName()
        {
            // Suppression des fichiers temporaires
            Commun.ClearTemp(this.Page.User.Identity.Name);
            // Nom du fichier sans extension , ni suffixe ou préfixe
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Retourne le chemin physique du fichier destiné à la génération du pdf
        /// </summary>
        /// <returns></returns>

        private string GetPath()
        {
            // Chemin physique de l'édition
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/NbALLEffectedVisiteHorsV0.rpt");
        }


        /// <summary>
        /// Retourne le titre de l'édition
        /// </summary>
        /// <returns></returns>

        private string GetTitle()
        {
            //mise à jour du titre
            string keycode = Commun.NBEFFECTEDVISIENONV0TREAT + "01";
            // Builds the key from a Commun constant plus "01" and reads its label for the user's
            // culture, which becomes the export title.
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", keycode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Retourne la liste des filtres
        /// </summary>
        /// <returns></returns>

        private List<EditionFilter>  LstFilter()
        {
            // The current user's record supplies the name printed in the filter list.
            Objects.Users.User us = BLL.UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
            // liste des filtres à annexer( libellé du filtre, valeur )
            List<EditionFilter> listeFilter = new List<EditionFilter>();
            // The list holds label and value entries in print order: selection caption, selection
            // label, start caption and date, end caption and date, user name, then each grid
            // header with its filter box text.
            listeFilter.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.String, false));
            listeFilter.Add(new EditionFilter(Objesh.SelectionLabel, "", ExportDataType.String, false));
            listeFilter.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.String, false));
            // A start date equal to the default in BeginPeriod prints as empty, so an open period
            // shows no date.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
                listeFilter.Add(new EditionFilter(BeginPeriod.ToShortDateString(), "", ExportDataType.String, false));
            else
                listeFilter.Add(new EditionFilter("", "", ExportDataType.String, false));
            listeFilter.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.String, false));
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
                listeFilter.Add(new EditionFilter(EndPeriod.ToShortDateString(), "", ExportDataType.String, false));
            else
                listeFilter.Add(new EditionFilter("", "", ExportDataType.String, false));
            
            // The user name uses the first constructor form with an empty value, like the other
            // header lines above.
            listeFilter.Add(new EditionFilter(us.InterveningName, "" , ExportDataType.String, false));
            // Header text comes from the grid, so these labels follow the culture set in
            // InitializeGlobalisation.
            listeFilter.Add(new EditionFilter(GVEdition.Columns[0].HeaderText, TxtFilterProject.Text));
            listeFilter.Add(new EditionFilter(GVEdition.Columns[1].HeaderText, TxtFilterCoordinator.Text));
            listeFilter.Add(new EditionFilter(GVEdition.Columns[2].HeaderText, TxtFilterEducator.Text));
            listeFilter.Add(new EditionFilter(GVEdition.Columns[3].HeaderText, TxtFilterDoctor.Text));
            listeFilter.Add(new EditionFilter(GVEdition.Columns[4].HeaderText, TxtFilterVisite.Text));
            listeFilter.Add(new EditionFilter(GVEdition.Columns[5].HeaderText, TxtFilterTypeVisite.Text));
            // The count filter is marked as an integer, matching the number filter used for this
            // column in FilterGVEdition.
            listeFilter.Add(new EditionFilter(GVEdition.Columns[6].HeaderText, TxtFilterNbVisite.Text, ExportDataType.Int));
            return listeFilter;
        }

        /// <summary>
        /// Retourne la liste des données à exporter
        /// </summary>
        /// <returns></returns>

        public List<EditionData> ListEdition()
        {
            // Liste des données de textes à inserer 
            List<EditionData> listeEdit = new List<EditionData>();
            EditionData edit;
            // on recupere le filtre 
            foreach (DataRow dr in EditionData.Rows)
            {
                edit = new EditionData();
                edit.DataField1 = dr["ProjectLabel"].ToString();
                edit.DataField2 = dr["InitialSourceInformation"].ToString();
                edit.DataField3 = dr["DestinationInformation"].ToString();
                edit.DataField4 = dr["DoctorName"].ToString();
                edit.DataField5 = dr["FollowupLabel"].ToString();
                edit.DataField6 = dr["VisiteTypeLabel"].ToString();
                // The count is stored both as text and as an integer, and the theme goes in
                // DataField10 on every row.
                edit.DataField7 = dr["Count"].ToString();
                edit.IntDataField1 = Convert.ToInt32(dr["Count"]);
                edit.DataField10 = Profile.Theme;
                listeEdit.Add(edit);
            }
            return listeEdit;
        }

        #endregion

        #region Méthode internes

        /// <summary>
        /// Initialise les variables de sessions
        /// </summary>
        /// <param name="value"></param>
        private void InitializeSession(Int32 value)
        {
            // An index past the rows of the current page falls back to the first row, e.g. index
            // 10 on a page of 10 rows becomes 0.
            if (value >= ((GridView)GVEdition).Rows.Count)
                value = 0;
            ((GridView)GVEdition).SelectedIndex = value;
            // The index saved here is what FillGVEdition and the sort handler restore later.
            Session["NbALLEffectedVisiteHorsV0CurrentIndex"] = value;
            // A saved page that still exists is applied to the grid; after filtering leaves fewer
            // pages, the session takes the grid's own page instead.
            if ((int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] < ((GridView)GVEdition).PageCount)
                ((GridView)GVEdition).PageIndex = (int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"];
            else
                Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] = ((GridView)GVEdition).PageIndex;

            // Binds again so the new SelectedIndex and PageIndex show in the rendered rows.
            BindData();
            // Affichage des éléments:Nombre d’éléments
            FillLblCurrentItem();
        }

        private void InitializeSessionList()
        {
            
            // The selection header is rebuilt when it has no selection type code, using the
            // current EditionNumTreat and SelectionCode.
            if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);

            // EditionNumTreat fills both of the first two arguments, the selection values come
            // from Objesh, the six text arguments are empty and the period comes from session.
            EditionData = BLL.EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat, Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy, "", "", "", "", "",""
                , BeginPeriod, EndPeriod, Profile.Culture);
        }


        private string GetFilterLabel()
        {
            // Gives an empty filter label to the export.
            return "";
        }

        /// <summary>
        /// Retourne la concaténation des filtres à ramener sur l'édition
        /// </summary>
        /// <returns></returns>

        private string GetFilterLabelForPDF()
        {
            // Gives an empty PDF filter label to the export.
            return "";
        }

        #endregion

        #region Pagination

        /// <summary>
        /// Execution du bouton ImgBtnPrevPage
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // No move happens on the first page; otherwise the saved page drops by one and
            // FillPageGrid applies it.
            if ((int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] != 0)
            {
                Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] = (int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Execution du bouton ImgBtnNextPage
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // On the last page nothing moves, since PageCount - 1 is the highest zero-based page.
            if ((int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] != ((GridView)GVEdition).PageCount - 1)
            {
                Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] = (int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Execution du bouton ImgBtnDebut
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Always goes to the first page and its first row.
            Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] = 0;
            FillPageGrid();
        }


        /// <summary>
        /// Execution du bouton ImgBtnPrés
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Does nothing on the first row or when no row is selected (-1); otherwise selects the
            // row above on the same page.
            if (((GridView)GVEdition).SelectedIndex != 0 && ((GridView)GVEdition).SelectedIndex != -1)
                InitializeSession(((GridView)GVEdition).SelectedIndex - 1);
        }

        /// <summary>
        /// Execution du bouton ImgBtnSuiv
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the last row of the current page; moving between pages is left to the page
            // buttons.
            if (((GridView)GVEdition).SelectedIndex != ((GridView)GVEdition).Rows.Count - 1)
                InitializeSession(((GridView)GVEdition).SelectedIndex + 1);
        }

        /// <summary>
        /// Execution du bouton ImgBtnFin
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page unless already there.
            if ((int)Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] != ((GridView)GVEdition).PageCount - 1)
            {
                Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] = ((GridView)GVEdition).PageCount - 1;
                FillPageGrid();
            }
        }


        /// <summary>
        /// Affiche le compte des éléments
        /// </summary>
        private void FillPageGrid()
        {
            // Index 0 selects the first row of the new page, and InitializeSession applies the
            // page saved in session before binding.
            InitializeSession(0);

            // Affichage des éléments: Filtre et position sur la grille
            if (((GridView)GVEdition).Rows.Count == 0)
                LblStatus.Text = " Page : " + ((GridView)GVEdition).PageIndex.ToString() + " / " + ((GridView)GVEdition).PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (((GridView)GVEdition).PageIndex + 1).ToString() + " / " + ((GridView)GVEdition).PageCount.ToString();

            FillLblCurrentItem();
        }

        /// <summary>
        /// Remplissage du Label LblNbrItem
        /// </summary>
        private void FillLblCurrentItem()
        {
            // The position shown is Commun.GetIndex for the selected row plus one, out of the full
            // filtered row count; an empty page shows "0 / 0".
            if (((GridView)GVEdition).Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex((GridView)GVEdition, ((GridView)GVEdition).SelectedIndex) + 1) + " / " + EditionData.Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }

        #endregion

        #region Custom Property

        /// <summary>
        /// Permet de recupperer le profile
        /// </summary>
        protected ProfileCommon Profile
        {
            // Casts the request's profile to the generated type, which supplies Culture and Theme
            // for queries, labels and row styling.
            get { return (ProfileCommon)Context.Profile; }
        }

        /// <summary>
        /// Racourçi vers le ApplicationInstance
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            // Casts the running application instance to the site's global application type.
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        #endregion
    }
}
