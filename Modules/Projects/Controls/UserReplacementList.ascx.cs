/*
 * Shows a pageable, filterable and sortable grid of access-inheritance entries, tracks the
 * selected entry, and opens pop-ups to add, edit or export entries or asks to confirm a delete. On
 * first load the full list is fetched into session. The stored filter is then copied into the
 * filter boxes and applied, so the filtered result goes to a second session list that the grid
 * binds to. Row index, page index and the selected entry's keys and names are all kept in session.
 * Grid events, the pager buttons and the menu update that state through InitializeSession, which
 * rebinds the grid and republishes the selection to connected web parts.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using System.Linq;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Implements IPartageAccesKey so that consumer web parts can read the selected InterveningKey
    /// and AccesKey through the connection provider below.
    /// </summary>
    public class Modules_Projects_Controls_UserReplacementList : System.Web.UI.UserControl, Objects.Projects.IPartageAccesKey
    {
        /// <summary>
        /// These controls are referenced by the markup's IDs and event handlers, so renaming one
        /// means changing the .ascx as well.
        /// </summary>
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
        protected skmMenu.Menu MUsers;
        protected Anthem.Panel PnllProductMenu;
        protected AnthemExtensions.FilterTextBox TxtFilterInterveningName;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterAccesName;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterCreatedDate;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVUsers;

        /// <summary>
        /// Casts the generic profile to the typed profile, which gives Culture and Theme for
        /// labels, authorization lookups and exports.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        #region Declarations de objets

        /// <summary>
        /// Session contenant la liste courante des entits que lon affiche  l'cran
        /// </summary>
        public List<Objects.Projects.HeritageAcces> CurrentViewList
        {
            // Creates and stores an empty list on first access, so callers never get null.
            // SortData sorts the returned list in place without assigning it back.
            get
            {
                if (Session["UserReplacementCurrentViewList"] != null)
                {
                    return ((List<Objects.Projects.HeritageAcces>)(Session["UserReplacementCurrentViewList"]));
                }
                Session["UserReplacementCurrentViewList"] = new List<Objects.Projects.HeritageAcces>();
                return ((List<Objects.Projects.HeritageAcces>)(Session["UserReplacementCurrentViewList"]));
            }
            set
            {
                Session["UserReplacementCurrentViewList"] = value;
            }
        }

        #endregion

        #region Properties

        /// <summary>
        /// Personalizable(false) and WebBrowsable(false) keep this key out of saved web part
        /// personalization and out of the property editor. Its value lives only in session and is
        /// empty until a row is selected.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.Personalizable(false),
         System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string InterveningKey
        {
            get
            {
                if (Session["UserReplacementSelectedInterveningKey"] != null)
                {
                    return Session["UserReplacementSelectedInterveningKey"].ToString();
                }
                return "";
            }
            set
            {
                Session["UserReplacementSelectedInterveningKey"] = value;
            }
        }
        [System.Web.UI.WebControls.WebParts.Personalizable(false),
         System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string AccesKey
        {
            get
            {
                if (Session["UserReplacementSelectedAccesKey"] != null)
                {
                    return Session["UserReplacementSelectedAccesKey"].ToString();
                }
                return "";
            }
            set
            {
                Session["UserReplacementSelectedAccesKey"] = value;
            }
        }
        /// <summary>
        /// The display name of the selected entry, kept in session and used to build the delete
        /// confirmation text together with AccesName.
        /// </summary>
        public string InterveningName
        {
            get
            {
                if (Session["P_InterveningName"] != null)
                {
                    return Session["P_InterveningName"].ToString();
                }
                return "";
            }
            set
            {
                Session["P_InterveningName"] = value;
            }
        }
        public string AccesName
        {
            get
            {
                if (Session["P_AccesName"] != null)
                {
                    return Session["P_AccesName"].ToString();
                }
                return "";
            }
            set
            {
                Session["P_AccesName"] = value;
            }
        }
        #endregion

        #region Methodes

        /// <summary>
        /// Exposes this control as the "FournisseurConsommateur" provider endpoint. A consumer gets
        /// the control itself and reads the session-backed key properties live.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageAccesKey IPartageAccesKey()
        {
            return this;
        }

        /// <summary>
        /// Runs on every request and on postbacks. The date filter box setup and the hover effects
        /// are reapplied each time, while the data and session setup below run only on the first
        /// load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            Objects.Commun.Commun.TextBoxFilterDate(TxtFilterCreatedDate);
            AddSabierToControls();

            if (!IsPostBack)
            {
                InitializeSessionList();
                // Must run before FilterGVUsers, because SetNewIndexs divides by PageSize to turn
                // a list position into a row and page. A zero page size would make that division
                // fail.
                GVUsers.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                FillMenu();
                // Copies the stored filter into the text boxes first. FilterGVUsers then reads
                // those boxes back, so an earlier filter survives a fresh page load.
                PositionFilterGVUsers();
                // Needs Session["UserReplacementList"] from InitializeSessionList above, and later
                // reads Session["UserReplacementCurrentIndex"] as an int.
                FilterGVUsers();
                // Restricts the context menu items according to the current user's rights for this
                // treatment code.
                Objects.Commun.Commun.AuthorizationMenuContextuel(MUsers,3,Objects.Commun.Commun.USERREPLACEMENSTTREAT, this.Page.User.Identity.Name,Profile.Culture);
                InitializeGlobalisation();
            }
        }

        /// <summary>
        /// Ajoute l'effet de survol aux boutons images
        /// </summary>
        private void AddSabierToControls()
        {

            // Each image button gets the same hover effect. Buttons added to the markup need a
            // line here to match.
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Initialize Resource values used for Globalisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;

            // Columns are addressed by position: 4, 5 and 6 are the name, access and date columns,
            // and LstUsersFilter reuses these header texts. Reordering the markup columns shifts
            // all of these.
            GVUsers.Columns[4].HeaderText = Resources.Projects.LblInterveningName;
            GVUsers.Columns[5].HeaderText = Resources.Projects.LblAccesName;
            GVUsers.Columns[6].HeaderText = Resources.Commun.LblAt;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // The delete column is hidden by default and shown only when the user holds an UPDATE
            // right for this treatment.
            GVUsers.Columns[1].Visible = false;
            // The list created here is replaced at once by the query result. The loop shows column
            // 1 if any returned authorization has code "UPDATE", and duplicates make no
            // difference.
            List<Objects.Users.TreatmentAuthorization> objLstTreatmentAuthorization = new List<Objects.Users.TreatmentAuthorization>();
            objLstTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.USERREPLACEMENSTTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization objTreatmentAuthorization in objLstTreatmentAuthorization)
            {
                if (objTreatmentAuthorization.AuthorizationCode == "UPDATE")
                {
                    GVUsers.Columns[1].Visible = true;
                }
            }
            // Rebinds without setting DataSource, so it uses whatever source the grid already
            // holds from the earlier FilterGVUsers call.
            GVUsers.DataBind();
        }

        /// <summary>
        /// This method is used to bind GridView
        /// </summary>
        public void BindData()
        {
            // Binds directly to the filtered session list. Paging is done by the grid on that
            // list, so CurrentViewList positions match grid rows only through PageSize and
            // PageIndex.
            GVUsers.DataSource = CurrentViewList;
            GVUsers.DataBind();
            // Tells the Anthem callback to re-render the grid on the client. Without it, changes
            // made during a callback would not show.
            GVUsers.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Cette methode permet de faire l'affichage du datagride et donner les bon index 
        /// </summary>
        public void FillGVUsers()
        {
            // Binds first so that the grid's Rows and PageCount reflect the new list before the
            // stored indexes are checked against them.
            BindData();
            // If the previously selected keys still exist in the new list, the session row and
            // page indexes are moved to where that entry now sits. Otherwise the old indexes are
            // kept and InitializeSession clamps them.
            SetNewIndexs();
            InitializeSession((int)Session["UserReplacementCurrentIndex"]);  
            FillLblCurrentItem();
        }
        #region Gestion du menu
        /// <summary>
        /// Fill Menu with Data
        /// </summary>
        private void FillMenu()
        {

            Objects.Commun.Commun.SetStyleMnuCmdLeft(MUsers);
            // Builds a single root item, shown as an image, whose sub-items carry the command
            // names "New" and "Delete". MUsers_MenuItemClick switches on these exact strings.
            MUsers.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MUsers.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MUsers.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            
        }
        #endregion


        #region Gestion du gridview
        /// <summary>
        /// Cette methode permet de mettre les toolTip sur les imageBtn 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVUsers_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Runs once per bound row. The delete and edit tooltips go on columns 1 and 0, and the
            // row attributes depend on the profile theme.
            Objects.Commun.Commun.AddToolTipToRow(e, 1, 0, Resources.Commun.MnuDelete, Resources.Commun.MnuEdit);
            Objects.Commun.Commun.RowAddAttributes(e, this,this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Republishes the selection after the grid has changed it, but only when the selected row
        /// has a data key.
        /// </summary>
        protected void GVUsers_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (GVUsers.SelectedDataKey != null)
            {
                InitializeSession(GVUsers.SelectedIndex);
            }
        }
        #endregion
        #region Filtres dans les tables
        /// <summary>
        /// Positionne les texteboxes de filtres dans les grids views
        /// </summary>
        private void PositionFilterGVUsers()
        {
            // Expects Session["UserReplacementFilter"] to already hold a HeritageAcces, because
            // the cast and the Flag read fail if it is absent. When Flag is false the boxes are
            // emptied.
            if (((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).Flag)
            {
                TxtFilterInterveningName.Text = ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).InterveningName;
                TxtFilterAccesName.Text = ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).AccesName;
                TxtFilterCreatedDate.Text = ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).CreatedDateString;
                
            }
            else
            {
                TxtFilterInterveningName.Text = "";
                TxtFilterAccesName.Text = "";
                TxtFilterCreatedDate.Text = "";
                
            }
        }
        /// <summary>
        /// This method is used to search according filter for GVUsers
        /// </summary>
        private void FilterGVUsers()
        {
            ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).Flag = true;
            ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).InterveningName = TxtFilterInterveningName.Text;
            ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).AccesName = TxtFilterAccesName.Text;
            ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).CreatedDateString = TxtFilterCreatedDate.Text;
            

            // Filters the full fetched list, not the current view, so narrowing and widening a
            // filter both work from the complete data. The result replaces the session view list.
            CurrentViewList = ((List<Objects.Projects.HeritageAcces>)Session["UserReplacementList"]).FindAll(PrdicateFilter);

            // Sorting after filtering keeps the user's last sort column and direction for the new
            // result before the grid is rebound.
            SortData();
            FillGVUsers();
        }


        #endregion

        /// <summary>
        /// PrdicateFilter.
        /// </summary>
        /// <param name="obj">T.</param>
        /// <returns>bool.</returns>
        private bool PrdicateFilter(Objects.Projects.HeritageAcces obj)
        {
            // An entry is dropped as soon as one of the three Commun checks returns true for its
            // field against the matching filter box. The checks are tried in order.
            if (Objects.Commun.Commun.IsEquals(TxtFilterInterveningName, obj.InterveningName))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterAccesName, obj.AccesName))
                return false;
            if (Objects.Commun.Commun.IsEqualsDate(TxtFilterCreatedDate, obj.CreatedDateString))
                return false;

            // Reached only when no check excluded the entry, so it is kept in CurrentViewList.
            return true;
        }



        /// <summary>
        /// This event is used to make sorting by Column
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVUsers_Sorting(object sender, GridViewSortEventArgs e)
        {
            // check for the SortDirection that user request and sort 
            if (((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }

            ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).SortColumn = e.SortExpression;

            // The direction above toggles on every header click, even when the column changes. A
            // stored "Ascending" becomes "Descending", and any other value, including an unset
            // one, becomes "Ascending".
            SortData();
            BindData();
            SetNewIndexs();

            // After rebinding, the selection is restored to the stored row so the same entry stays
            // selected when SetNewIndexs found it again.
            InitializeSession((int) Session["UserReplacementCurrentIndex"]);
        }
        /// <summary>
        /// Méthode d'export des données
        /// </summary>
        protected void ImgBtnExport_Click(Object sender, ImageClickEventArgs e)
        {
            // Exports only the filtered and sorted view list, not the full fetched list.
            List<Objects.Editions.EditionData> objEditionDataList = UsersListEdition(CurrentViewList);
            List<Objects.Editions.EditionFilter> objLstFilter = LstUsersFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), objEditionDataList, objLstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            //greffe datagrid en session
            Session["GridView"] = GVUsers;

            // The options pop-up opens only when there is at least one row to export. Otherwise
            // the user gets a "no data" alert and no window opens.
            if (objEditionDataList.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }



        ///<summary>
        /// retourne le nom du fichier de sortie
        ///</summary>
        private string GetFileName()
        {
            // Clears the user's temporary files before a new export file name is produced for that
            // user.
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name); 
            // Keeps what follows the last ':' in the title after skipping two characters. For
            // example, "Projects : Replacements" gives "Replacements". A title with no ':' gives
            // index -1 + 2 = 1, so only the first character is dropped.
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            // Maps the site-relative report template path, built from the SitePath session value,
            // to a physical server path.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/UserReplacementsList.rpt");

        }

        private string GetTitle()
        {
            // Looks up the printed title label from this treatment's code followed by "01", in the
            // "SIMEDITION" references for the user's culture.
            string strCodePrint = Objects.Commun.Commun.USERREPLACEMENSTTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", strCodePrint, "SIMEDITION", Profile.Culture);

        }

        private List<Objects.Editions.EditionFilter> LstUsersFilter()
        {
            List<Objects.Editions.EditionFilter> objLstFilter = new List<Objects.Editions.EditionFilter>();
            // Pairs each grid header with the current filter box text, so the export can list
            // which filters were applied. The date filter is marked with the Date data type.
            objLstFilter.Add(new Objects.Editions.EditionFilter(GVUsers.Columns[4].HeaderText, TxtFilterInterveningName.Text));
            objLstFilter.Add(new Objects.Editions.EditionFilter(GVUsers.Columns[5].HeaderText, TxtFilterAccesName.Text));
            objLstFilter.Add(new Objects.Editions.EditionFilter(GVUsers.Columns[6].HeaderText, TxtFilterCreatedDate.Text, Objects.Editions.ExportDataType.Date));
            return objLstFilter;
        }

        /// <summary>
        /// cette methode retourne la liste des utilisаtors а afficher pour l'impression
        /// </summary>
        /// <param name="lstData">liste current data</param>
        /// <returns>List of Objects.Editions.EditionData</returns>
        public List<Objects.Editions.EditionData> UsersListEdition(List<Objects.Projects.HeritageAcces> lstData)
        {
            // Produces one export record per entry, in list order. The three visible fields go
            // into DataField1 to DataField3.
            List<Objects.Editions.EditionData> objLstUsers = new List<Objects.Editions.EditionData>();

            foreach (Objects.Projects.HeritageAcces data in lstData)
            {
                Objects.Editions.EditionData objEditionData = new Objects.Editions.EditionData();
                objEditionData.DataField1 = data.InterveningName;
                objEditionData.DataField2 = data.AccesName;
                objEditionData.DataField3 = data.CreatedDateString;
                // The theme is copied onto every record in DataField10, not read from the entry.
                objEditionData.DataField10 = Profile.Theme;
                objLstUsers.Add(objEditionData);
            }
            return objLstUsers;
        }

        #region Operations on gridview
        /// <summary>
        /// Méthose permettent d'effectuer des actions sur la page courante
        /// </summary>
        /// <param name="value"></param>
        private void InitializeSession(int value)
        {       
            // Rows.Count is checked before the BindData call below, so it reflects the previous
            // binding. With 10 rows, a requested index of 12 becomes 0.
            if (value >= GVUsers.Rows.Count)
            {
                value = 0;
            }   
     
            GVUsers.SelectedIndex = value;

            //Gestion de l'index courant
            Session["UserReplacementCurrentIndex"] = value;

            //Gestion de l'index des pages
            if ((int)Session["UserReplacementCurrentPageIndex"] < GVUsers.PageCount)
            {
                // The stored page index is applied only while it is within PageCount. Otherwise
                // the grid's own page index is written back, so the session value never points
                // past the last page.
                GVUsers.PageIndex = (int)Session["UserReplacementCurrentPageIndex"];
            }
            else
            {
                Session["UserReplacementCurrentPageIndex"] = GVUsers.PageIndex;
            }
            // Binds after SelectedIndex and PageIndex are set, so that SelectedDataKey below
            // refers to the row on the restored page.
            BindData();


            // The selected keys and names come from the grid's DataKeys and are stored in session,
            // where connected consumers and the delete confirmation read them.
            if (GVUsers.SelectedDataKey != null)
            {
                InterveningKey = GVUsers.SelectedDataKey["InterveningKey"].ToString();
                AccesKey = GVUsers.SelectedDataKey["AccesKey"].ToString();

                InterveningName = GVUsers.SelectedDataKey["InterveningName"].ToString();
                AccesName = GVUsers.SelectedDataKey["AccesName"].ToString();
            }
            else
            {
                // With no selected row, all four values are cleared to empty strings, so a
                // consumer reading the keys sees no selection.
                InterveningKey = "";
                AccesKey = "";
                AccesName = "";
                InterveningName = "";

                
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Cette methode recupere une liste 
        /// </summary>
        private void InitializeSessionList()
        {
            //Gestion de la liste courante des remplacements
            Session["UserReplacementList"] = BLL.ProjectManager.HeritageAccessList("All", "", Profile.Culture);
        }

        /// <summary>
        /// Returns an empty label, so the export gets no filter summary text beyond the list from
        /// LstUsersFilter.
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



        /// <summary>
        /// Cette methode permet de traiter les clics sur le menu
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void MUsers_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // Command names match those given to the menu items in FillMenu.
            switch (e.CommandName)
            {
                #region Menu NEW , le charhement des pages popup
                case "New":

                    // Writes the script straight into the response, unlike the edit and export
                    // handlers, which queue client script through Anthem.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/UserReplacementsNew.aspx\",'UserReplacementsNew','left=300,top=150,width=325,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>"); 
                    break;
                #endregion
                #region Menu Delete
                case "Delete":
                    // Delete only asks for confirmation when a row is selected. UsersDelete runs
                    // through the delegate once the user confirms.
                    if (GVUsers.SelectedDataKey != null)
                    {
                        BLL.Delegate objDelegate = new BLL.Delegate(UsersDelete);
                        BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", InterveningName + "-" + AccesName), objDelegate);
                    }

                    break;
                #endregion



            }
        }

        private void UsersDelete()
        {
            // Turns the stored on-page row index into a position in CurrentViewList through
            // Commun.GetIndex. The bounds check below skips the delete if that position is past
            // the list's end.
            int intCurrentPos = Objects.Commun.Commun.GetIndex(GVUsers, (int)Session["UserReplacementCurrentIndex"]);
            if (CurrentViewList.Count > intCurrentPos)
            {
                Objects.Projects.HeritageAcces userTodelete = new Objects.Projects.HeritageAcces();
                userTodelete = CurrentViewList[intCurrentPos];

                // Deletes using "AccesKey" as the selection mode, with the entry taken from the
                // view list.
                BLL.ProjectManager.HeritageAccessDelete("AccesKey", userTodelete);

                // Moves the selection up one row, so after the list shrinks the row above the
                // deleted one is selected. At row 0 it stays at 0.
                if ((int)Session["UserReplacementCurrentIndex"] > 0)
                    Session["UserReplacementCurrentIndex"] = (int)Session["UserReplacementCurrentIndex"] - 1;

                // Reloads the full list from the data layer, so the deleted entry is gone from
                // both session lists after FilterGVUsers rebuilds the view.
                InitializeSessionList();

                PositionFilterGVUsers();

                // Reapplies the stored filter and sort, then rebinds. Because the deleted keys are
                // no longer found, SetNewIndexs leaves the decremented index in place.
                FilterGVUsers();

            }
        }

        /// <summary>
        /// Cette methode permet d'effectuer des éditions pour  un enregistrement
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton gridViewImage = (Anthem.ImageButton)sender;

            // Reacts only to clicks in the top-left 15 by 15 pixels of the image, measured from
            // the click coordinates.
            if (e.X < 15 && e.Y < 15)
            {
                if (gridViewImage != null)
                {
                    // The row index comes from the button's CommandArgument. Selecting the row
                    // first stores its keys in session before the edit pop-up opens.
                    InitializeSession(Convert.ToInt32(gridViewImage.CommandArgument));
                    Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/UserReplacementsEdit.aspx\",'UserReplacementsEdit','left=300,top=150,width=323,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                }
            }
        }

        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton gridViewImage = (Anthem.ImageButton)sender;

            // Uses the same 15-pixel click area as Row_Editing.
            if (e.X < 15 && e.Y < 15)
            {
                if (gridViewImage != null)
                {
                    // Selecting the row first puts the right names into the confirmation message
                    // and the right index into session for UsersDelete.
                    InitializeSession(Convert.ToInt32(gridViewImage.CommandArgument));
                    BLL.Delegate objDelegate = new BLL.Delegate(UsersDelete);
                    BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", InterveningName + "-" + AccesName), objDelegate);
                    
                }
            }
        }
        /// <summary>
        /// Retourner l'index sélectionnée
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVUsers_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Applies the new row through InitializeSession, so the session and the connected keys
            // update before the grid's own selection change is raised.
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Cette methode permet de recalculer les index а la aide d'un filtre
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVUsers();
        }

        /// <summary>
        /// Cette methode permet de faire defielere les pages du grideView а l'envers
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the first page. Otherwise FillPageGrid selects the first row of the new
            // page.
            if ((int)Session["UserReplacementCurrentPageIndex"] != 0)
            {
                Session["UserReplacementCurrentPageIndex"] = (int)Session["UserReplacementCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Cette methode permet de faire defiler les pages du grideView а lendroit
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Compares against the last page index. With PageCount 3, a click on page 2 does
            // nothing.
            if ((int)Session["UserReplacementCurrentPageIndex"] != GVUsers.PageCount - 1)
            {
                Session["UserReplacementCurrentPageIndex"] = (int)Session["UserReplacementCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Cette methode permet de deplacer a la premiere page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Always jumps to page 0 and selects its first row, even when already there.
            Session["UserReplacementCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Cette methode permet de retourner ue ligne
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
                // Moves up within the current page only. Row 0 and no selection (-1) are both
                // ignored, and it never crosses to the previous page.
                if (GVUsers.SelectedIndex != 0 && GVUsers.SelectedIndex != -1)
                    InitializeSession(GVUsers.SelectedIndex - 1);
        }

        /// <summary>
        /// Cette methode permet de avancer dune ligne
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            //Dans le cas Ou on ne se trouve pas sur la derniere ligne
            if (GVUsers.SelectedIndex != GVUsers.Rows.Count - 1)
                InitializeSession(GVUsers.SelectedIndex + 1);
        }

        /// <summary>
        /// Cette methode permet de se deplacer a la derniere page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to PageCount - 1, for example page index 4 when there are 5 pages, unless
            // already there.
            if ((int)Session["UserReplacementCurrentPageIndex"] != GVUsers.PageCount - 1)
            {
                Session["UserReplacementCurrentPageIndex"] = GVUsers.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Fill Page Current Number in Grid
        /// </summary>
        private void FillPageGrid()
        {
            // Selects row 0 of the stored page. InitializeSession puts the grid on that page and
            // rebinds.
            InitializeSession(0);

            // With no rows the raw page index is shown. Otherwise it is shown 1-based, so page
            // index 2 of 5 reads "3 / 5".
            if (GVUsers.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVUsers.PageIndex.ToString() + " / " + GVUsers.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVUsers.PageIndex + 1).ToString() + " / " + GVUsers.PageCount.ToString();

            FillLblCurrentItem();
        }
        /// <summary>
        /// Fill Item Current Index and Count in Grid
        /// </summary>
        private void FillLblCurrentItem()
        {

            // Shows the selected item's position across the whole filtered list, not within the
            // page, over the total filtered count. With no rows it shows "0 / 0".
            if (GVUsers.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " "
                    + (Objects.Commun.Commun.GetIndex(GVUsers, GVUsers.SelectedIndex) + 1)
                    + " / "
                    + CurrentViewList.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";

            // Repeats the page status text, so every caller of this method also refreshes the
            // pager label.
            if (GVUsers.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVUsers.PageIndex.ToString() + " / " + GVUsers.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVUsers.PageIndex + 1).ToString() + " / " + GVUsers.PageCount.ToString();

        }



        /// <summary>
        /// PrdicateKey.
        /// </summary>
        /// <param name="objHeritageAcces">T.</param>
        /// <returns>bool.</returns>
        private bool PrdicateKey(Objects.Projects.HeritageAcces objHeritageAcces)
        {
            // An entry matches only when both keys equal the stored selection, so the same access
            // key under another intervening key is not matched.
            if (objHeritageAcces.AccesKey == AccesKey && objHeritageAcces.InterveningKey == InterveningKey)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// This method is used to reinitiliase index for CurentViewList
        /// </summary>
        public void SetNewIndexs()
        {
            // Finds the first entry with the selected keys in the current view list, or -1 when
            // the entry is gone or filtered out.
            int index = CurrentViewList.FindIndex(PrdicateKey);

            if (index != -1)
            {
                // Splits the list position into a row and a page. With PageSize 10, position 23
                // gives row 3 on page 2.
                Session["UserReplacementCurrentIndex"] = index % GVUsers.PageSize;          //Gestion de l'index courant
                Session["UserReplacementCurrentPageIndex"] = index / GVUsers.PageSize;      //Gestion de l'index dans les pages
            }
        }
        /// <summary>
        /// This method is used for Sorting in the data
        /// </summary>
        private void SortData()
        {
            // Sorts the session list in place with the stored sort direction and column, so later
            // rebinding and index lookups use the new order.
            CurrentViewList.Sort(new Objects.Projects.HeritageAccesCollection(((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).SortDirection, ((Objects.Projects.HeritageAcces)Session["UserReplacementFilter"]).SortColumn));
        }

        #endregion  
    }
}
