using System;
using System.Data;
using AnthemExtensions;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using BLL;
using Objects.Editions;
using Objects.Commun;
using Objects.Users;

namespace Modules.Editions.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Editions_Controls_ActivityRepport : System.Web.UI.UserControl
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
        protected AnthemExtensions.FilterTextBox TxtFilterActivity;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterNbVisite;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVEdition;
        #endregion

        #region Variables / constantes
        /// <summary>
        /// Session : Indique si il est nécessaire d'effacer
        /// les données du DataTable.
        /// </summary>
        public bool ClearData
        {
            get
            {
                // Reading the flag without a stored value stores false, so later reads find a bool
                // in session.
                if (Session["ClearData"] != null) return (bool)Session["ClearData"];
                else
                {
                    Session["ClearData"] = false;
                    return (bool)Session["ClearData"];
                }
            }
            set { Session["ClearData"] = value; }
        }
        /// <summary>
        /// Session : Indique si il est nécessaire d'exécuter 
        /// la méthode FilterGVEdition() lors d'un changement provenant du websPart
        /// puisque FilterGVEdition() appel FillGVEdition() il n'est pas necessaire 
        /// d'appeler les deux.
        /// </summary>
        public bool IsExecuted
        {
            get
            {
                if (Session["IsExecuted"] != null) return (bool)Session["IsExecuted"];
                else
                {
                    Session["IsExecuted"] = false;
                    return (bool)Session["IsExecuted"];
                }
            }
            set { Session["IsExecuted"] = value; }
        }
        /// <summary>
        /// DataSource du GridView
        /// </summary>
        public DataTable EditionData
        {
            get
            {
                // The table lives in session under a fixed key, so it is shared by every page of
                // the same session using this control.
                if (Session["C_EditionData0506"] != null) return (DataTable)Session["C_EditionData0506"];
                else
                {
                    Session["C_EditionData0506"] = new DataTable("EditionData");
                    return (DataTable)Session["C_EditionData0506"];
                }
            }
            set { Session["C_EditionData0506"] = value; }
        }
        /// <summary>
        /// Valeur venant du WebPart NumTreat
        /// </summary>
        public string EditionNumTreat
        {
            get
            {
                if (Session["EditionNumTreat"] != null) return Session["EditionNumTreat"].ToString();
                else return "";
            }
            set
            {
                // Only a change to an existing value rebuilds the selection header; the first
                // assignment leaves Objesh untouched, and Objesh then builds itself lazily on
                // first read.
                if (Session["EditionNumTreat"] != null
                            && Session["EditionNumTreat"].ToString() != value)
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", value, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                Session["EditionNumTreat"] = value;
            }
        }
        /// <summary>
        /// Session : Objesh provenant du webPart
        /// </summary>
        public EditSelectionHeader Objesh
        {
            get
            {
                if (Session["Objesh"] != null)
                    return (EditSelectionHeader)Session["Objesh"];
                else
                {
                    Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
                    return (EditSelectionHeader)Session["Objesh"];
                }
            }
            set { Session["Objesh"] = value; }
        }
        /// <summary>
        /// Session : Code de la sélection en cours
        /// </summary>
        public string SelectionCode
        {
            get
            {
                if (Session["C_SelectionCode"] != null) return Session["C_SelectionCode"].ToString();
                else return "";
            }
            set { Session["C_SelectionCode"] = value; }
        }
        /// <summary>
        /// Session : Début de période saisie
        /// </summary>
        public DateTime BeginPeriod
        {
            get
            {
                if (Session["C_BeginPeriod"] != null) return (DateTime)Session["C_BeginPeriod"];
                else
                {
                    // These dates act as "no bound" markers; LstFilter compares against the same
                    // literals, so they must change together.
                    Session["C_BeginPeriod"] = Convert.ToDateTime("01/01/1999");
                    return (DateTime)Session["C_BeginPeriod"];
                }
            }
            set { Session["C_BeginPeriod"] = value; }
        }
        /// <summary>
        /// Session : Fin de période saisie
        /// </summary>
        public DateTime EndPeriod
        {
            get
            {
                if (Session["C_EndPeriod"] != null) return (DateTime)Session["C_EndPeriod"];
                else
                {
                    Session["C_EndPeriod"] = Convert.ToDateTime("01/01/2040");
                    return (DateTime)Session["C_EndPeriod"];
                }
            }
            set { Session["C_EndPeriod"] = value; }
        }
        /// <summary>
        /// Session sauvegardant le filtre pour conserver le filtre même 
        /// lors du passage d'un contrôle à l'autre.
        /// </summary>
        public string FilterProject
        {
            get
            {
                if (Session["0506FilterProject"] != null) return Session["0506FilterProject"].ToString();
                else return "";
            }
            set { Session["0506FilterProject"] = value; }
        }
        /// <summary>
        /// Session sauvegardant le filtre pour conserver le filtre même 
        /// lors du passage d'un contrôle à l'autre.
        /// </summary>
        public string FilterActivity
        {
            get
            {
                if (Session["0506FilterActivity"] != null) return Session["0506FilterActivity"].ToString();
                else return "";
            }
            set { Session["0506FilterActivity"] = value; }
        }
        /// <summary>
        /// Session sauvegardant le filtre pour conserver le filtre même 
        /// lors du passage d'un contrôle à l'autre.
        /// </summary>
        public string FilterCoordinator
        {
            get
            {
                if (Session["0506FilterCoordinator"] != null) return Session["0506FilterCoordinator"].ToString();
                else return "";
            }
            set { Session["0506FilterCoordinator"] = value; }
        }
        /// <summary>
        /// Session sauvegardant le filtre pour conserver le filtre même 
        /// lors du passage d'un contrôle à l'autre.
        /// </summary>
        public string FilterNbV0
        {
            get
            {
                if (Session["0506FilterNbV0"] != null) return Session["0506FilterNbV0"].ToString();
                else return "";
            }
            set { Session["0506FilterNbV0"] = value; }
        }
        #endregion

        #region Consommation
        /// <summary>
        /// Consommation du partageable
        /// </summary>
        /// <param name="c"></param>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageEditSelection c)
        {
            //Le ClearData est utilisé par la manipulation CloseOtherExecuted()
            //qui permet d'effacer les données du DataTable lors du changement d'édition.
            //Il est nécessaire d'effacer le datatable lorsque les projets ne sont pas
            //les mêmes.
            //Il est effacé dans la méthode Consommation du partageable car c'est la première
            //méthode appelé lorsque l'on change de sélection, ensuite la méthode est appeléee
            //pour les autres clients,webparts.
            if (ClearData)
            {
                //Effacer les filtres
                FilterProject = "";
                FilterCoordinator = "";
                FilterActivity = "";
                FilterNbV0 = "";
                TxtFilterProject.Text = FilterProject;
                TxtFilterCoordinator.Text = FilterCoordinator;
                TxtFilterActivity.Text = FilterActivity;
                TxtFilterNbVisite.Text = FilterNbV0;
                EditionData.Rows.Clear();
                ClearData = false;
                LblDataTotalNbV0.Visible = false;
                LblTotalNbV0.Visible = false;
            }

            //Si pas encore executé faire le remplissage par défaut
            if (!IsExecuted)
            {
                // The flag is set before filtering so a refresh raised during the same cycle takes
                // the lighter FillGVEdition path.
                IsExecuted = true;
                SelectionCode = c.SelectionCode;
                BeginPeriod = c.BeginPeriod;
                EndPeriod = c.EndPeriod;
                //La méthode FilterGVEdition appel aussi FillGVEdition
                FilterGVEdition();
            }
            else//sinon la méthode FillGVEdition est appelée pour rafraichir les données.
                FillGVEdition();
        }
        #endregion

        #region Méthodes privées

        /// <summary>
        /// Pour chaque contrôle, lui ajouter le surlignement à son survol.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }
        /// <summary>
        /// Globalisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            LblTotalNbV0.Text = Resources.Editions.LblTotalNbActivity;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
            GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
            GVEdition.Columns[2].HeaderText = Resources.Editions.LblActivity;
            GVEdition.Columns[3].HeaderText = Resources.Editions.LblNbActivity;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }
        #endregion
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            // Page size, texts and first fill are done once; callbacks keep them through view
            // state.
            if (!IsPostBack)
            {
                // Page size comes from parameter code "03" and must parse as an int.
                GVEdition.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                InitializeGlobalisation();
                // The first visit queries and filters; later visits reuse the table already in
                // session.
                if (!IsExecuted)
                    FilterGVEdition();
                else
                    FillGVEdition();

            }
        }
        #region Methodes publiques
        /// <summary>
        /// Rebind le datasource avec les données du datatable de session
        /// </summary>
        public void BindData()
        {
            GVEdition.DataSource = EditionData;
            GVEdition.DataBind();
            // Needed so the Anthem callback sends the refreshed grid back to the browser.
            GVEdition.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Rafraîchit l'affichage de la grille avec le DataTable en session.
        /// </summary>
        public void FillGVEdition()
        {
            BindData();
            // The session key is unboxed without a null check; it must already hold an int, and
            // here only InitializeSession ever writes it.
            InitializeSession((int)Session["ActivityRepportCurrentIndex"]);

            // With no rows PageIndex is 0 and PageCount is 0, so this branch shows "0 / 0" instead
            // of "1 / 0".
            if (GVEdition.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            //Est-ce que je peux afficher le scroll? / if we can show the scroll?
            Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterNbVisite, Unit.Pixel(100), 16);
            // The counter uses the row position across pages, with 1 added for display, against
            // the total rows in the session table.
            FillLblCurrentItem();

        }
        #endregion

        #region Filtres
        /// <summary>
        /// Applique le filtre sur le controle.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVEdition();
        }
        /// <summary>
        /// Vérification si le contrôle est survolé par la souris.
        /// Check if the control is surfed by the mouse
        /// </summary>
        protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }
        /// <summary>
        /// Tri d'une colonne du GridView.
        /// </summary>
        protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The direction toggles on every sort request regardless of column, so the first click
            // on any column gives descending when no direction is stored yet.
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";
            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            Session["SortExpression"] = e.SortExpression;
            // Sorting works on the session table and replaces it with a sorted copy, so the order
            // persists across callbacks and is what the export uses.
            DataView dv = EditionData.DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
            EditionData = dv.ToTable();
            InitializeSession((int)Session["ActivityRepportCurrentIndex"]);
        }
        /// <summary>
        /// Si l'index change
        /// </summary>
        protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // The selection is resolved through InitializeSession so the index is checked against
            // the rows and stored in session.
            InitializeSession(e.NewSelectedIndex);
        }
        /// <summary>
        /// Filtrer le GridView
        /// </summary>
        private void FilterGVEdition()
        {
            InitializeSessionList();
            // The session table is first refilled from the data layer, so filters always apply to
            // fresh data, never to an already filtered table; removing InitializeSessionList would
            // make filters narrow cumulatively.
            DataView dv = EditionData.DefaultView;
            // Neutral starting condition so each helper can append its own clause; with all text
            // boxes empty the view keeps every row.
            string expressionFilter = "1=1";
            expressionFilter = Commun.IsEquals(TxtFilterProject, "ProjectLabel", expressionFilter);
            expressionFilter = Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", expressionFilter);
            expressionFilter = Commun.IsEquals(TxtFilterActivity, "Label", expressionFilter);
            expressionFilter = Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", expressionFilter);
            dv.RowFilter = expressionFilter;
            // The filtered copy replaces the session table, so sorting, export and the item
            // counter all work on filtered rows only.
            EditionData = dv.ToTable();
            FillGVEdition();
            // Text box values are saved after the refill so that, when another control is shown,
            // the same filter can be restored from session.
            FilterProject = TxtFilterProject.Text;
            FilterCoordinator = TxtFilterCoordinator.Text;
            FilterActivity = TxtFilterActivity.Text;
            FilterNbV0 = TxtFilterNbVisite.Text;
        }
        #endregion

        #region Impressions
        /// <summary>
        /// Impression avec Crystal Report
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<EditionData> LstDataEdition = ListEdition();
            List<EditionFilter> lstFilter = LstFilter();
            //Initialiser le InitDataExport.
            Edition.InitDataExport(GetTitle(), LstDataEdition, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            //Mettre le gridview dans les variables de sessions
            //pour les exports excel ou csv
            //Put the gridview in session for excell or csv file
            Session["GridView"] = GVEdition;
            // The options window opens only when the list built from the session table has rows;
            // otherwise a message is shown instead. The session grid above is set in either case.
            if (LstDataEdition.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }
        /// <summary>
        /// Retourne le nom du fichier sans le chemin des temporaires, 
        /// ce nom sera utilisé pour enregistrer le fichier CSV et XLS
        /// </summary>
        /// <returns>string</returns>
        private string GetFileName()
        {
            // Temporary files of the current user are cleared before a new name is handed out.
            Commun.ClearTemp(Page.User.Identity.Name);
            // The title is expected to contain a colon followed by one separator character; the
            // part after ": " is appended to the user name. Without a colon LastIndexOf returns -1
            // and the Substring starts at index 1.
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }
        /// <summary>
        /// Retourne le chemin du rapport Crystal.
        /// </summary>
        /// <returns>string</returns>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Editions/ActivityRepport.rpt");
        }
        /// <summary>
        /// Retourne le titre du Crystal Report
        /// </summary>
        /// <returns>string</returns>
        private string GetTitle()
        {
            string keyReference = Commun.ACTIVITYTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", keyReference, "SIMEDITION", Profile.Culture);
        }
        /// <summary>
        /// Retourne les filtres à afficher dans le Crystal
        /// </summary>
        /// <returns>EditionFilter</returns>
        private List<EditionFilter> LstFilter()
        {
            User objUser = UserManager.UsersGet("Username", Page.User.Identity.Name, Profile.Culture);
            List<EditionFilter> lst = new List<EditionFilter>();
            // Entries go in pairs of label then value, and the order is what the report layout
            // reads; the last four are column headers, with the count column typed as an integer.
            lst.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection
                                        , "", ExportDataType.Text, false));
            lst.Add(new EditionFilter(Objesh.SelectionLabel
                                        , "", ExportDataType.Text, false));
            lst.Add(new EditionFilter(Resources.Editions.LblBeginPeriode
                                        , "", ExportDataType.Text, false));
            // The default start date stored by BeginPeriod means no start date was chosen, so a
            // blank entry is exported rather than that date.
            if (BeginPeriod != Convert.ToDateTime("01/01/1999"))
                lst.Add(new EditionFilter(BeginPeriod.ToShortDateString()
                                        , "", ExportDataType.Text, false));
            else lst.Add(new EditionFilter(""
                                        , "", ExportDataType.Text, false));
            lst.Add(new EditionFilter(Resources.Editions.LblEndingPeriode
                                        , "", ExportDataType.Text, false));
            // Likewise the default end date means no end date was chosen.
            if (EndPeriod != Convert.ToDateTime("01/01/2040"))
                lst.Add(new EditionFilter(EndPeriod.ToShortDateString()
                                        , "", ExportDataType.Text, false));
            else lst.Add(new EditionFilter(""
                                        , "", ExportDataType.Text, false));
            lst.Add(new EditionFilter(objUser.InterveningName
                                        , "", ExportDataType.Text, false));
            lst.Add(new EditionFilter(Resources.Editions.LblProject));
            lst.Add(new EditionFilter(Resources.Editions.LblCoordinator));
            lst.Add(new EditionFilter(Resources.Editions.LblActivity));
            lst.Add(new EditionFilter(Resources.Editions.LblNbActivity, "", ExportDataType.Int));
            return lst;
        }
        /// <summary>
        /// Retourne le object list des données à afficher dans le rapport
        /// </summary>
        /// <returns>List EditioData</returns>
        public List<EditionData> ListEdition()
        {
            List<EditionData> lstEditionData = new List<EditionData>();
            EditionData DataEdition;
            foreach (DataRow objRow in EditionData.Rows)
            {
                DataEdition = new EditionData();
                DataEdition.DataField1 = objRow["ProjectLabel"].ToString();
                DataEdition.DataField2 = objRow["InitialSourceInformation"].ToString();
                DataEdition.DataField3 = objRow["Label"].ToString();
                DataEdition.DataField4 = objRow["Count"].ToString();
                // Count, Code and ActivityCode must be convertible to int; a DBNull value throws
                // here and stops the export.
                DataEdition.IntDataField1 = Convert.ToInt32(objRow["Count"]);
                DataEdition.IntDataField2 = Convert.ToInt32(objRow["Code"]);
                DataEdition.IntDataField3 = Convert.ToInt32(objRow["ActivityCode"]);
                DataEdition.DataField10 = Profile.Theme;
                lstEditionData.Add(DataEdition);
            }
            return lstEditionData;
        }
        #endregion

        #region Navigation
        /// <summary>
        /// Mets la page de session(En-cours) avec index selectionné.
        /// </summary>
        /// <param name="value"></param>
        private void InitializeSession(int value)
        {
            // Row count is taken from the bound grid, so an index past the last row of the current
            // page (or any index on an empty page, 0 >= 0) falls back to the first row. Example:
            // page of 10 rows, value 10 becomes 0.
            if (value >= GVEdition.Rows.Count) value = 0;
            GVEdition.SelectedIndex = value;
            Session["ActivityRepportCurrentIndex"] = value;
            // Same precondition for the page index key, and both sorting and the page buttons read
            // it the same way. A stored page that is out of range for the current PageCount is not
            // applied; the grid's own PageIndex is written back instead, so the session value
            // follows the grid.
            if ((int)Session["ActivityRepportCurrentPageIndex"] < GVEdition.PageCount)
                GVEdition.PageIndex = (int)Session["ActivityRepportCurrentPageIndex"];
            else
                Session["ActivityRepportCurrentPageIndex"] = GVEdition.PageIndex;
            // Rebinding after changing PageIndex and SelectedIndex is what makes the grid show the
            // new page; without it the rows would stay those of the previous bind.
            BindData();
            FillLblCurrentItem();
        }
        private void InitializeSessionList()
        {
            // An empty type code means the stored header was not loaded from a selection, so it is
            // rebuilt from the current treatment number and selection code before querying.
            if (Objesh.SelectionTypeCode == null || Objesh.SelectionTypeCode == "")
            {
                Session["Objesh"] = new EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, Page.User.Identity.Name, Profile.Culture);
            }
            // The treatment number is passed twice, and the period bounds limit the activities
            // counted.
            EditionData = EditionManager.EditionDataList(EditionNumTreat,
                                                            EditionNumTreat,
                                                            Objesh.SelectionCode,
                                                            Objesh.SelectionTypeCode,
                                                            Objesh.CreatedBy,
                                                            "",
                                                            "",
                                                            "",
                                                            Objesh.GetRequestEvents(),
                                                            "",
                                                            "",
                                                            BeginPeriod,
                                                            EndPeriod,
                                                            Profile.Culture);

        }
        /// <summary>
        /// Retourne le libellé des filtres à afficher dans les rapports.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";

        }
        /// <summary>
        /// Permet d'obtenir les filtres pour les affichers dans les rapports PDF
        /// car il ne suporte pas les retour de ligne
        /// 
        /// Shows the filter information specific to the PDF file format
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        /// <summary>
        /// Page précédente
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Page index is never decremented below zero.
            if ((int)Session["ActivityRepportCurrentPageIndex"] != 0)
            {
                Session["ActivityRepportCurrentPageIndex"] = (int)Session["ActivityRepportCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Page suivante
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the last page; with PageCount 0 the limit is -1, so page 0 still moves
            // forward to 1 and is then reset by InitializeSession.
            if ((int)Session["ActivityRepportCurrentPageIndex"] != (GVEdition.PageCount - 1))
            {
                Session["ActivityRepportCurrentPageIndex"] = (int)Session["ActivityRepportCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// Le Début
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["ActivityRepportCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        /// <summary>
        /// Précédent
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // -1 means no selection; the first row has no previous one, and moving is limited to
            // the current page.
            if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
                InitializeSession(GVEdition.SelectedIndex - 1);
        }
        /// <summary>
        /// Suivant
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moving is limited to the current page; the last row of a page does not move to the
            // next page.
            if (GVEdition.SelectedIndex != (GVEdition.Rows.Count - 1))
                InitializeSession(GVEdition.SelectedIndex + 1);
        }
        /// <summary>
        /// La Fin
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumping to the end only acts when not already on the last page.
            if ((int)Session["ActivityRepportCurrentPageIndex"] != (GVEdition.PageCount - 1))
            {
                Session["ActivityRepportCurrentPageIndex"] = GVEdition.PageCount - 1;
                FillPageGrid();

            }
        }
        /// <summary>
        /// Remplie la Grille avec le DataTable en session.
        /// </summary>
        private void FillPageGrid()
        {
            // Changing page always restarts the selection on the first row of that page.
            InitializeSession(0);
            if (GVEdition.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();
            FillLblCurrentItem();
        }
        /// <summary>
        /// Remplie le Label qui indique l'item en cours d'affichage.
        /// </summary>
        private void FillLblCurrentItem()
        {
            // Example: third row on page 2 with 10 per page, if GetIndex returns 12 the label
            // reads "13 / total".
            if (GVEdition.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / " + EditionData.Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }
        #endregion
        #region Utilitaires
        /// <summary>
        /// Retourne le Profile de l'utilisateur
        /// </summary>
        protected ProfileCommon Profile
        {
            // Typed access to the current profile, used for culture and theme throughout.
            get { return (ProfileCommon)Context.Profile; }
        }
        /// <summary>
        /// Retourne l'application en cours
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        #endregion
    }
}
