/*
 * Lists the follow-ups of one project and intervening person in a paged grid. The user can tick
 * rows and hand them to an actor picked in a drop-down, and the panel shows details of the patient
 * on the selected row. The working list is a DataTable kept in Session["FollowUpSendList"]: each
 * reload fetches it again from ProjectManager.FollowUpList, filters it through a DataView and
 * stores the filtered copy back, and the grid, sorting and tick handlers read and rewrite that
 * same table. Selection and paging live in Session["FollowUpSendCurrentIndex"] and
 * Session["FollowUpSendCurrentPageIndex"], which InitializeSession applies to the grid before the
 * patient panel is rebuilt. On first load the query-string values go into "Send_" session keys,
 * and Mode "RECIVE" changes the columns, the drop-down content and the source filter column.
 */
#region using

using System;
using System.Data;
using System.Drawing;
using System.Web.UI;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using Anthem;
using Label = System.Web.UI.WebControls.Label;
using GridView = Anthem.GridView;
using CheckBox = AnthemExtensions.CheckBox;
using ASP;
using AnthemExtensions;
using BLL;
using Objects.Commun;
using Objects.Projects;
using Objects.Users;
using BllProject = BLL.ProjectManager;
using Resources;
using CommunBLL = BLL.CommunManager;
using Commun = Objects.Commun.Commun;
using Button = Anthem.Button;
using DropDownList = Anthem.DropDownList;
using RadioButtonList = Anthem.RadioButtonList;

#endregion

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    /// <summary>
    /// Classe de messagerie des relances (Relances envoyés)
    /// </summary>
    public partial class Modules_Projects_Controls_FollowUpSend : UserControl
    {
        /// <summary>
        /// Typed view of the request's profile; its Culture is passed to the business lookups and
        /// its Theme to the row attributes.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region Declarations

        #region Session

        /// <summary>
        /// Remembers the header check box state between callbacks and is false when the key is
        /// missing. Like the other properties here it lives under a fixed session key, so two
        /// instances of this control open in one session share it.
        /// </summary>
        public bool HeaderFlag
        {
            get { return Session["Send_HeaderFlag"] != null && Convert.ToBoolean(Session["Send_HeaderFlag"]); }
            set { Session["Send_HeaderFlag"] = value; }
        }

        /// <summary>
        /// True when the current user's access code is "1"; set by ShowConfidentialInformation and
        /// read by the filter to choose between PatientInformation and PatientCode.
        /// </summary>
        public bool AccesCode
        {
            get { return Session["Send_AccesCode"] != null && Convert.ToBoolean(Session["Send_AccesCode"]); }
            set { Session["Send_AccesCode"] = value; }
        }

        /// <summary>
        /// Key of the intervening person whose follow-ups are listed, or an empty string when
        /// unset. It feeds the list query, the helper lookup and the last drop-down entry.
        /// </summary>
        public String InterveningKey
        {
            get { return Session["Send_InterveningKey"] != null ? Session["Send_InterveningKey"].ToString() : ""; }
            set { Session["Send_InterveningKey"] = value; }
        }

        /// <summary>
        /// In this control Mode is only compared with "RECIVE"; any other value, including empty,
        /// takes the non-receive branches.
        /// </summary>
        public String Mode
        {
            get { return Session["Send_Mode"] != null ? Session["Send_Mode"].ToString() : ""; }
            set { Session["Send_Mode"] = value; }
        }


        /// <summary>
        /// Project whose follow-ups, helpers and patients are read; empty when unset.
        /// </summary>
        public string ProjectCode
        {
            get { return Session["Send_ProjectCode"] != null ? Session["Send_ProjectCode"].ToString() : ""; }
            set { Session["Send_ProjectCode"] = value; }
        }

        /// <summary>
        /// Patient of the selected grid row, recomputed on each selection change and read by
        /// FillDetailPatient; empty when no row is selected.
        /// </summary>
        public string PatientCode
        {
            get { return Session["Send_PatientCode"] != null ? Session["Send_PatientCode"].ToString() : ""; }
            set { Session["Send_PatientCode"] = value; }
        }

        #endregion

        #endregion

         #region Events

        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, including postbacks, while the grid setup below happens only
            // on the first load.
            AddSabierToControls();

            if (!IsPostBack)
            {
                // Page size comes from the parameter with code "03"; Convert.ToInt32 throws if its
                // value is not numeric.
                GVFollowUpsManagment.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                Commun.TextBoxFilterDate(TxtFilterDate);

                // A missing parameter keeps whatever the session already held for this key, so a
                // value from an earlier page can carry over.
                if (Request.QueryString["Mode"] != null)
                    Mode = Request.QueryString["Mode"].ToString();


                if (Request.QueryString["ProjectCode"] != null)
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();

                if (Request.QueryString["InterveningKey"] != null)
                    InterveningKey = Request.QueryString["InterveningKey"].ToString();

                // Order matters: Mode is set before column visibility and drop-down content are
                // chosen, and ShowConfidentialInformation sets AccesCode before the filter picks
                // its patient column.
                InitializeGlobalisation();
                FillDrpActor(DrpActor);
                ShowConfidentialInformation();
                FilterGridViewFollowUpsManagment();
            }
        }

        /// <summary>
        /// Gérer l'ensemble des actions adjoint aux différents contrôles dans la page
        /// </summary>
        private void AddSabierToControls()
        {
            // Commun.AddSurvol is applied again to these eight image buttons on every request, not
            // only on the first load.
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
            Commun.AddSurvol(ImgBtnSave);
            Commun.AddSurvol(ImgBtnCancel);
        }


        /// <summary>
        /// Charger la liste de la grille avec les objets récupérés
        /// </summary>
        private void InitializeSessionList()
        {
            // The list kind is the radio value concatenated with Mode, so the same radio choice
            // asks for a different list in receive mode. The fresh table replaces the session
            // copy, dropping earlier sorting, filtering and ticks.
            Session["FollowUpSendList"] = BllProject.FollowUpList(RbtFollowUps.SelectedValue + Mode
                , 0, ProjectCode, "", "", "", "", "", InterveningKey
                , "", "", "", "", "%", "", "%", "", "", ""
                , DateTime.Now, DateTime.Now, DateTime.Now
                , "00", "", "", "", "", "", "", "", "", 0, "", "", Profile.Culture);
            // The header tick is cleared to match the newly loaded list.
            HeaderFlag = false;
        }

        /// <summary>
        /// Peuplement des listes déroulantes relative au flag des grilles
        /// </summary>
        /// <param name="DrpActor">Liste déroulantes contenant les acteurs</param>
        private void FillDrpActor(DropDownList DrpActor)
        {
            // The parameter shadows the DrpActor field; Page_Load passes that field in.
            DrpActor.Items.Clear();

            // In receive mode no helpers are loaded, which leaves the intervening person as the
            // only choice.
            if (Mode != "RECIVE")
            {
                var helpers = new List<ProjectHelper>();
                // Helpers linked to InterveningKey in the project become entries with the helper's
                // name as text and key as value.
                helpers = BllProject.ProjectHelperList("InterveningKey", ProjectCode, InterveningKey, "", Profile.Culture);

                DrpActor.Items.Clear();
                foreach (var helper in helpers)
                {
                    ListItem interveningItem = new ListItem(helper.HelperName, helper.HelperKey);
                    DrpActor.Items.Add(interveningItem);
                }
            }

            // Sorting happens before the intervening person is appended, so that entry stays last
            // whatever its name.
            Commun.SortDrp(DrpActor, true);

            DrpActor.Items.Add(new ListItem(CommunBLL.InterveningGet("Code", InterveningKey, Profile.Culture).FullName, 
                InterveningKey));
            // Marks the list for refresh in the Anthem callback response.
            DrpActor.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Controler les rôles des acteurs
        /// </summary>
        /// <param name="role">String associé au rôle</param>
        /// <param name="actor">String associé à l'acteur par le rôle</param>
        /// <returns>Retourne le résultat du test</returns>
        private bool ExistActor(string role, string actor)
        {
            // Only the actor is compared with InterveningKey; the role takes no part in the
            // result.
            if (InterveningKey == actor)
                return true;
            return false;
        }

        /// <summary>
        /// Enregistrer les données modifiées
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Nothing is done without a chosen actor or when the grid shows no rows.
            if (DrpActor.SelectedItem == null || GVFollowUpsManagment.Rows.Count == 0)
                return;

            // Mettre à jour la poursuite sélectionnée
            foreach (GridViewRow row in GVFollowUpsManagment.Rows)
            {
                // Récupérer le check de la rangeé
                var ChkFlag = (CheckBox)row.FindControl("ChkFlag");
                // Rows covers only the page on screen, so ticks kept in the session table for
                // other pages are not saved here. The check box state used is the one posted back.
                var LblFollowupCode = (Label)row.FindControl("LblFollowupCode");
                if (ChkFlag != null && LblFollowupCode != null)
                {
                    if (ChkFlag.Checked)
                    {
                        // mettre à jour le followup
                        var followUp = new FollowUp();
                        // The follow-up is read back from the store, so the comparison uses its
                        // saved source and not the grid text.
                        followUp = ProjectManager.FollowUpGet("FollowupCode", ProjectCode, LblFollowupCode.Text, "", "",
                            Profile.Culture);
                        // A follow-up already assigned to the selected actor is skipped, so saving
                        // twice writes no second event or update.
                        if (followUp.SourceKey != DrpActor.SelectedValue)
                        {
                            var _event = new Event();

                            _event.KeyWord = "OTHER";
                            // Each transfer takes its own event key from the EVENTKEY counter.
                            _event.EventKey = CommunManager.CountersAllocNum("EVENTKEY").ToString();
                            _event.ProjectCode = followUp.ProjectCode;
                            _event.EventCode = "10";
                            _event.EventModeCode = "AUTO";
                            _event.CallingRoleCode = "1";
                            var project = new Project();
                            // The project is fetched again for each transferred row to name its
                            // manager as the calling party.
                            project = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                            _event.CallingKey = project.ProjectManagerCode;
                            _event.ConcerningRoleCode = followUp.SourceRoleCode;
                            _event.ConcerningKey = DrpActor.SelectedValue;
                            _event.EventDate = DateTime.Now;
                            _event.CategoryCode = "3";
                            _event.Comment = "";
                            // Joins project and patient codes with a pipe, e.g. project "P1" and
                            // patient "42" give "P1|42".
                            _event.DataLink = followUp.ProjectCode + "|" + followUp.PatientCode;
                            _event.StatusCode = "00";
                            _event.CreatedBy = Page.User.Identity.Name;
                            _event.ModifiedBy = Page.User.Identity.Name;
                            _event.CreatedDate = DateTime.Now;
                            _event.ModifiedDate = DateTime.Now;
                            _event.LastUpdate = DateTime.Now;

                            // The event is inserted before the follow-up is changed, so if the
                            // update then fails the event remains.
                            ProjectManager.EventsInsert("Insert", _event);

                            // Both the value and the display text of the chosen actor are stored
                            // on the follow-up.
                            followUp.SourceKey = DrpActor.SelectedValue;
                            followUp.SourceInformation = DrpActor.SelectedItem.Text;
                            followUp.CreatedBy = Page.User.Identity.Name;
                            followUp.ModifiedBy = Page.User.Identity.Name;
                            followUp.CreatedDate = DateTime.Now;
                            followUp.ModifiedDate = DateTime.Now;
                            followUp.LastUpdate = DateTime.Now;
                            ProjectManager.FollowUpUpdate("SendTo", followUp);
                        }
                    }
                }
            }

            //Recharger la grille
            FilterGridViewFollowUpsManagment();

            // The reload above replaces the session table and resets the header flag. In receive
            // mode the opener window is then reloaded by assigning its location to itself.
            if (Mode =="RECIVE")
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));

        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // The close script runs in the browser after the callback returns; nothing is saved.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }

        /// <summary>
        /// fetch les données de la source de données avant le rendu des rangées de la grille des relances
        /// </summary>
        protected void GVFollowUpsManagment_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // RowAddAttributes receives the current theme along with the row.
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            var chkFlag = (CheckBox)e.Row.FindControl("ChkFlag");
            if (chkFlag != null)
            {
                // Stores the row's position within the current page so ChkFlag_OnCheckedChanged
                // can find this row's follow-up code again.
                chkFlag.CommandArgument = e.Row.RowIndex.ToString();
            }
        }

        /// <summary>
        /// trier les données de la grille 
        /// </summary>
        protected void GVFollowUpsManagment_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The direction flips on every sort, whatever the column. Because null first becomes
            // "asc" and is then flipped, the first sort is descending, the second ascending, and
            // so on.
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";

            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";
            Session["SortExpression"] = e.SortExpression;

            var view = ((DataTable)Session["FollowUpSendList"]).DefaultView;

            view.Sort = e.SortExpression + " " + Session["RefSortDirection"];
            // The sorted view is copied into a new table so later paging and ticks follow the
            // sorted order; the next list reload discards it.
            Session["FollowUpSendList"] = view.ToTable();

            FillGridViewFollowUpsManagment();

            // Patient code and detail panel are taken from the selection left after the rebind.
            if (GVFollowUpsManagment.SelectedDataKey != null)
                PatientCode = GVFollowUpsManagment.SelectedDataKey["PatientCode"].ToString();
            else
                PatientCode = "";

            FillDetailPatient();
           
        }


        /// <summary>
        /// Peuplement de la grille
        /// </summary>
        public void FillGridViewFollowUpsManagment()
        {
            // Binds whatever table the session holds, already filtered or sorted by the caller.
            GVFollowUpsManagment.DataSource = (DataTable)Session["FollowUpSendList"];
            GVFollowUpsManagment.DataBind();

            // Reapplies the stored selection and page, which also refreshes the patient panel; the
            // cast needs this key to hold an int.
            InitializeSession((int)Session["FollowUpSendCurrentIndex"]);

            GVFollowUpsManagment.UpdateAfterCallBack = true;

            // An empty grid shows the raw PageIndex, while a filled one shows it one-based; e.g.
            // PageIndex 2 of 5 pages reads "Page : 3 / 5".
            if (GVFollowUpsManagment.Rows.Count == 0)

                LblStatus.Text = " Page : " + GVFollowUpsManagment.PageIndex + " / " + GVFollowUpsManagment.PageCount;
            else
                LblStatus.Text = " Page : " + (GVFollowUpsManagment.PageIndex + 1) + " / " + GVFollowUpsManagment.PageCount;
            Commun.ShowScroll(GVFollowUpsManagment, Unit.Pixel(990), PnlFilter, FilterTextSource, Unit.Pixel(215), 9);

            // Rebinding recreates the header row, so its check box is set back from HeaderFlag.
            if (GVFollowUpsManagment.HeaderRow != null)
            {
                var headerBox = (CheckBox)GVFollowUpsManagment.HeaderRow.FindControl("ChkHeaderFlag");
                if (headerBox != null)
                {
                    headerBox.Checked = HeaderFlag;
                }
            }
            FillLblCurrentItem();
        }


        /// <summary>
        /// Gérer la globalisation de la page
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            // The radio list must hold at least two items, in this order.
            RbtFollowUps.Items[0].Text = Resources.Projects.LblFupToRealised;
            RbtFollowUps.Items[1].Text = Resources.Projects.LblFupOpened;
            LblSendData.Text = Resources.Projects.MnuSendTo;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            // Column positions are fixed, so indexes 1 to 7 must match the order of the grid's
            // columns.
            GVFollowUpsManagment.Columns[1].HeaderText = Resources.Projects.LblFollowupDate;
            GVFollowUpsManagment.Columns[2].HeaderText = Resources.Projects.LblFollowupLabel;
            GVFollowUpsManagment.Columns[3].HeaderText = Resources.Projects.LblDestination;
            GVFollowUpsManagment.Columns[4].HeaderText = Resources.Projects.LblPatientInfo;
            GVFollowUpsManagment.Columns[5].HeaderText = Resources.Projects.LblPatient;
            GVFollowUpsManagment.Columns[6].HeaderText = Resources.Projects.LblWillBeExecutedBy;
            GVFollowUpsManagment.Columns[7].HeaderText = Resources.Projects.LblUserInitial;

            // Receive mode shows the LblUserInitial column (7) instead of the LblWillBeExecutedBy
            // column (6); other modes do the reverse.
            if (Mode == "RECIVE")
            {
                GVFollowUpsManagment.Columns[6].Visible = false;
                GVFollowUpsManagment.Columns[7].Visible = true;
            }
            else
            {
                GVFollowUpsManagment.Columns[6].Visible = true;
                GVFollowUpsManagment.Columns[7].Visible = false;
            }

            // Binds the grid after its columns change; no DataSource is set in this method.
            GVFollowUpsManagment.DataBind();
        }

        /// <summary>
        /// Afficher les information confidentielles
        /// </summary>
        private void ShowConfidentialInformation()
        {
            var user = new User();
            // The user is looked up by login name on each call. Only access code "1" shows column
            // 4 and hides column 5; any other value does the reverse.
            user = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            if (user.AccesCode == "1")
            {
                AccesCode = true;
                GVFollowUpsManagment.Columns[4].Visible = true;
                GVFollowUpsManagment.Columns[5].Visible = false;
            }
            else
            {
                AccesCode = false;
                GVFollowUpsManagment.Columns[4].Visible = false;
                GVFollowUpsManagment.Columns[5].Visible = true;
            }
        }



        /// <summary>
        /// Flaguer tout les éléments de la grille a partir du header de la grille
        /// </summary>
        protected void ChkHeaderFlag_OnCheckedChanged(object sender, EventArgs e)
        {
            var headerBox = (CheckBox)sender;
            if (headerBox != null)
            {
                // The header choice is written as "True" or "False" into the Flag column of every
                // row in the session table, rows on other pages included, and the grid is then
                // rebound from that table.
                HeaderFlag = headerBox.Checked;
                foreach (DataRow row in ((DataTable)Session["FollowUpSendList"]).Rows)
                {
                    row["Flag"] = HeaderFlag.ToString();
                }

                FillGridViewFollowUpsManagment();
            }
        }

        /// <summary>
        /// Flaguer un ou plusieur éléments de la grille
        /// </summary>
        protected void ChkFlag_OnCheckedChanged(object sender, EventArgs e)
        {
            // flagCount is not a plain tally: each checked row adds one, and each unchecked row
            // subtracts one unless the count is already zero. It reaches the row count only when
            // every row is checked; e.g. flags True, False, True give 1, 0, 1, not 3, so the
            // header stays unchecked.
            var flagCount = 0;
            var rowBox = (CheckBox)sender;
            if (rowBox != null)
            {
                // CommandArgument holds the page-relative row index set in RowDataBound.
                var lblCode = (Label)GVFollowUpsManagment.Rows[Convert.ToInt32(rowBox.CommandArgument)].FindControl("LblFollowupCode");
                if (lblCode != null)
                {
                    foreach (DataRow row in ((DataTable)Session["FollowUpSendList"]).Rows)
                    {
                        // Every row with the same follow-up code takes the new state.
                        if (row["FollowupCode"].ToString() == lblCode.Text)
                        {
                            row["Flag"] = rowBox.Checked.ToString();
                        }

                        // Convert.ToBoolean needs Flag to hold "True" or "False" text, which is
                        // what the tick handlers write.
                        if (Convert.ToBoolean(row["Flag"].ToString()))
                        {
                            flagCount++;
                        }
                        else if (flagCount != 0)
                        {
                            flagCount--;
                        }
                    }
                }

                // The header flag is only stored here; the header check box shows it on the next
                // grid rebind.
                if (flagCount == ((DataTable)Session["FollowUpSendList"]).Rows.Count)
                {
                    HeaderFlag = true;
                }
                else
                {
                    HeaderFlag = false;
                }

                // The ticked row also becomes the selected row, which refreshes the patient panel.
                InitializeSession(Convert.ToInt32(rowBox.CommandArgument));
            }
        }

        /// <summary>
        /// Recharger la grille en fonction du choix de la poursuite puis selection du premier element de la grille
        /// </summary>
        protected void RbtFollowUps_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Access is checked again before the reload, so the patient column and its filter
            // match the current user.
            ShowConfidentialInformation();
            FilterGridViewFollowUpsManagment();
        }

        /// <summary>
        /// filtrer les données de la grille
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridViewFollowUpsManagment();
        }

        /// <summary>
        /// Filtrer les données de la grille
        /// </summary>
        private void FilterGridViewFollowUpsManagment()
        {
            // Starts from a fresh list each time, so filters never stack on an earlier filtered
            // copy, and any previous sorting is lost.
            InitializeSessionList();
            var view = ((DataTable) Session["FollowUpSendList"]).DefaultView;

            // "1=1" is true for every row; it is the starting expression passed to the first
            // helper, whose result is then passed to the next.
            const string filter = "1=1";


            string whatToFilter = Commun.IsEqualsDate(TxtFilterDate, "FollowupDateLabel",
                filter);

            whatToFilter = Commun.IsEquals(FilterTextLabel, "FollowupLabel", whatToFilter);

            whatToFilter = Commun.IsEquals(FilterTextDestination, "DestinationInformation", whatToFilter);

            // The source filter targets InitialSourceInformation in receive mode and
            // SourceInformation otherwise.
            if (Mode == "RECIVE")
                whatToFilter = Commun.IsEquals(FilterTextSource, "InitialSourceInformation", whatToFilter);
            else
                whatToFilter = Commun.IsEquals(FilterTextSource, "SourceInformation", whatToFilter);
            // With access code "1" the patient filter matches PatientInformation, otherwise
            // PatientCode.
            if (AccesCode)
                whatToFilter = Commun.IsEquals(FilterTextpatient, "PatientInformation", whatToFilter);
            else
                whatToFilter = Commun.IsEquals(FilterTextpatient, "PatientCode", whatToFilter);
      
            view.RowFilter = whatToFilter;

            // The filtered copy replaces the session table, so the total in FillLblCurrentItem
            // counts only filtered rows.
            Session["FollowUpSendList"] = view.ToTable();

            FillGridViewFollowUpsManagment();

            // The grid fill above already set PatientCode and the panel through InitializeSession;
            // this recomputes them from the same selection.
            if (GVFollowUpsManagment.SelectedDataKey != null)
                PatientCode = GVFollowUpsManagment.SelectedDataKey["PatientCode"].ToString();
            else
                PatientCode = "";

            FillDetailPatient();
        }

        /// <summary>
        /// renseigner le détail du patient
        /// </summary>
        private void FillDetailPatient()
        {
            // All five panels are emptied first, so a missing patient leaves nothing from the
            // previous one.
            LblDetail1.Text = "";
            LblDetail2.Text = "";
            LblDetail3.Text = "";
            LblDetail4.Text = "";
            LblDetail5.Text = "";

            var patient = new Patient();

            patient = ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);

            // An empty PatientCode on the result means no patient was found, e.g. when no row is
            // selected; the cleared labels are still sent back.
            if (string.IsNullOrEmpty(patient.PatientCode))
            {
                LblDetail1.AutoUpdateAfterCallBack = true;
                LblDetail2.AutoUpdateAfterCallBack = true;
                LblDetail3.AutoUpdateAfterCallBack = true;
                LblDetail4.AutoUpdateAfterCallBack = true;
                LblDetail5.AutoUpdateAfterCallBack = true;
                return;
            }

            var user = new User();
            // Name and first name depend on the user's access code read again from the store, not
            // on the AccesCode session value; without code "1" they show "##".
            user = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);


            LblDetail1.Text += "<span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + Server.HtmlEncode(patient.PatientCode);

            if (user.AccesCode == "1")
            {
                LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblName + " : </strong></span>" + Server.HtmlEncode(patient.Name);
            }
            else
            {
                LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblName + " : </strong></span>##";
            }

            if (user.AccesCode == "1")
            {
                LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblFirstName + " : </strong></span>" + Server.HtmlEncode(patient.FirstName);
            }
            else
            {
                LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblFirstName + " : </strong></span>##";
            }


            LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblAge + " : </strong></span>" + patient.BirthDateLabel;
            LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblFamillySituation + " : </strong></span>" + patient.FamilySituationLabel;
            LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblSexe + " : </strong></span>" + patient.SexLabel;
            LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblSignFlag + " : </strong></span>" + patient.SignFlagLabel;
            LblDetail1.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblSecurity + " : </strong></span>" + patient.SecurityFlagLabel;


            LblDetail2.Text += "<span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblHospitalisationDate + " : </strong></span>" + patient.HospitalizationDateLabel;
            LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblDeseaseDate + " : </strong></span>" + patient.DeseaseDateLabel;

            LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblInscriptionDate + " : </strong></span>" + patient.InscriptionDateLabel;

            LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblBeginTreatement + " : </strong></span>" + patient.BeginTreatementDate.ToShortDateString();

            LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblActive + " : </strong></span>" + patient.ActivityFlagLabel;

            // A break flag of "1" turns the caption red and adds the break date and the encoded
            // reason on a new line; any other value shows the flag label. The stop flag below
            // follows the same rule.
            if (patient.BreakFlagCode == "1")
            {
                LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.Red) + "'><strong>" + Resources.Projects.LblBreak + " : </strong></span>" + patient.BreakDateLabel + "</BR>" + Server.HtmlEncode(patient.BreakSubject);
            }
            else
            {
                LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblBreak + " : </strong></span>" + patient.BreakFlagLabel;
            }

            if (patient.StopFlagCode == "1")
            {
                LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.Red) + "'><strong>" + Resources.Projects.LblStopFlag + " : </strong></span>" + patient.StopDateLabel + "</BR>" + Server.HtmlEncode(patient.StopLabel);
            }
            else
            {
                LblDetail2.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblStopFlag + " : </strong></span>" + patient.StopFlagLabel;
            }
            var project = new Project();
            project = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);


            //Récupérer le prochain rendez-vous
            var followup = new FollowUp();
            // The next visit is the follow-up found with status "00"; when none exists the line
            // stays empty. Its quantity comes from the patient and its format label from the
            // project.
            followup = ProjectManager.FollowUpGet("NextVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);
            string nextLastFup = "";
            if (!string.IsNullOrEmpty(followup.PatientCode))
                nextLastFup = followup.FollowupLabel + "</BR>" + followup.FollowupDateLabel + " (" +
                              patient.NextOfferedQuantity + " " + project.FormatProductLabel + ")";

            //Récupérer le dernier rendez-vous
            var lastFollowup = new FollowUp();
            // Only the label of the last visit is shown.
            lastFollowup = ProjectManager.FollowUpGet("LastVisite", ProjectCode, "", PatientCode, "00",
                Profile.Culture);
            string endLastFup = "";
            if (!string.IsNullOrEmpty(lastFollowup.PatientCode))
                endLastFup = lastFollowup.FollowupLabel;

            LblDetail3.Text += "<span style='color: "
                + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>"
                + Resources.Projects.LblEndVisited + " : </strong></span>" + endLastFup;

            LblDetail3.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblNextVisited + " : </strong></span>" + nextLastFup;
            // The total offered quantity is followed by the project's product format label.
            LblDetail3.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblTotalEchantiant + " : </strong></span>" + patient.TotalOfferedQuantity + " " + project.FormatProductLabel + " </BR> <span><strong></strong></span>";

            LblDetail3.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblCreatedBy + " : </strong></span>" + patient.CreatedBy + " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + patient.CreatedDate;

            LblDetail3.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblModifiedBy + " : </strong></span>" + patient.ModifiedBy + " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + patient.ModifiedDate;


            var lastResponsible = new PatientResponsibilitie();
            // Responsibles are read as of the current time.
            lastResponsible = ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode,
                DateTime.Now, Profile.Culture);

            //récupérer le chef de projet
            var projects = new Project();
            projects = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            LblDetail4.Text += "<span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblProjet + " : </strong></span>" + ProjectCode;
            LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblProjectManager + " : </strong></span>" + projects.ProjectManagerFullName;
            LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblDoctor + " : </strong></span>" + lastResponsible.DoctorName;
            LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LbEdicator + " : </strong></span>" + lastResponsible.EducatorName;
            LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblCordinator + " : </strong></span>" + lastResponsible.CoordinatorName;
            LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Projects.LblMedicalUnit + " : </strong></span>" + lastResponsible.StructName;
            // The sector value is shown only when a structure code exists; otherwise the caption
            // stands alone.
            if (lastResponsible.StructCode != null)
            {
                LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblGeographicalSector + " : </strong></span>" + lastResponsible.GeographicalSectorLabel;
            }
            else
            {
                LblDetail4.Text += " </BR> <span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblGeographicalSector + " : </strong></span>";
            }

            LblDetail5.Text += "<span style='color: " + ColorTranslator.ToHtml(Color.FromName("#38ABE8")) + "'><strong>" + Resources.Commun.LblAddress + " : </strong></span>" + Server.HtmlEncode(patient.AddressComplete);

            // Flags the labels so the Anthem callback sends their new text.
            LblDetail1.AutoUpdateAfterCallBack = true;
            LblDetail2.AutoUpdateAfterCallBack = true;
            LblDetail3.AutoUpdateAfterCallBack = true;
            LblDetail4.AutoUpdateAfterCallBack = true;
            LblDetail5.AutoUpdateAfterCallBack = true;
        }
        #region Navigation de la grille

        /// <summary>
        /// Définir la colonne courrante de la grille
        /// </summary>
        /// <param name="value">index</param>
        private void InitializeSession(int value)
        {
            // SelectedIndex is an index within the current page, not within the whole table.
            GVFollowUpsManagment.SelectedIndex = value;
            Session["FollowUpSendCurrentIndex"] = value;

            // PatientCode must be among the grid's data keys; with no selection the code becomes
            // empty and the panel is cleared.
            if (GVFollowUpsManagment.SelectedDataKey != null)
                PatientCode = GVFollowUpsManagment.SelectedDataKey["PatientCode"].ToString();
            else
                PatientCode = "";

            GVFollowUpsManagment.UpdateAfterCallBack = true;

            FillDetailPatient();

            // A stored page still in range is applied. Otherwise, e.g. a stored 3 when a filter
            // leaves 2 pages, the grid keeps its page and that index is stored instead. The cast
            // needs this key to hold an int.
            if ((int)Session["FollowUpSendCurrentPageIndex"] < GVFollowUpsManagment.PageCount)
                GVFollowUpsManagment.PageIndex = (int)Session["FollowUpSendCurrentPageIndex"];
            else
                Session["FollowUpSendCurrentPageIndex"] = GVFollowUpsManagment.PageIndex;

            FillLblCurrentItem();


       
        }

        /// <summary>
        /// Changer l'index selction de la grille
        /// </summary>
        protected void GVFollowUpsManagment_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Clicking a row takes the same path as the row navigation buttons.
            InitializeSession(e.NewSelectedIndex);

        }

        /// <summary>
        /// Revenir a la page précédente dans la grille
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at page 0.
            if ((int)Session["FollowUpSendCurrentPageIndex"] != 0)
            {
                Session["FollowUpSendCurrentPageIndex"] = (int)Session["FollowUpSendCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Aller a la page suivante dans la grille
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Stops on the last page; when PageCount is 0 the bound is -1.
            if ((int)Session["FollowUpSendCurrentPageIndex"] != GVFollowUpsManagment.PageCount - 1)
            {
                Session["FollowUpSendCurrentPageIndex"] = (int)Session["FollowUpSendCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Aller a la page contenant le premièrer élement
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Goes to page 0 even when already there, which also reselects its first row.
            Session["FollowUpSendCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Aller a la page contenant l'élement précédent
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves only within the current page; -1 means no row is selected.
            if (GVFollowUpsManagment.SelectedIndex != 0 && GVFollowUpsManagment.SelectedIndex != -1)
                InitializeSession(GVFollowUpsManagment.SelectedIndex - 1);
        }

        /// <summary>
        /// Aller a la page contenant l'élement suivant
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // With no selection (-1) and rows present this selects the first row; on the page's
            // last row it does nothing.
            if (GVFollowUpsManagment.SelectedIndex != GVFollowUpsManagment.Rows.Count - 1)
                InitializeSession(GVFollowUpsManagment.SelectedIndex + 1);
        }

        /// <summary>
        /// Aller a la page contenant le dernier élement
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Moves only when not already on the last page.
            if ((int)Session["FollowUpSendCurrentPageIndex"] != GVFollowUpsManagment.PageCount - 1)
            {
                Session["FollowUpSendCurrentPageIndex"] = GVFollowUpsManagment.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Peupler la mise en page de grille 
        /// </summary>
        private void FillPageGrid()
        {
            // Selection and the stored page index are applied before the bind, so the new page is
            // shown with its first row selected.
            InitializeSession(0);

            GVFollowUpsManagment.DataSource = (DataTable)Session["FollowUpSendList"];
            GVFollowUpsManagment.DataBind();

            // Same status rule as the grid fill: raw index for an empty grid, one-based otherwise.
            if (GVFollowUpsManagment.Rows.Count == 0)

                LblStatus.Text = " Page : " + GVFollowUpsManagment.PageIndex + " / " + GVFollowUpsManagment.PageCount;
            else
                LblStatus.Text = " Page : " + (GVFollowUpsManagment.PageIndex + 1) + " / " + GVFollowUpsManagment.PageCount;
            FillLblCurrentItem();
        }

        /// <summary>
        /// Renseignement du controle label affichant le nombre d'élement avec la position actuelle
        /// </summary>
        private void FillLblCurrentItem()
        {
            // The position is page-relative while the total counts the whole session table; e.g.
            // the second row on page 3 of a 27-row list reads "2 / 27".
            if (GVFollowUpsManagment.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " "
                                  + (GVFollowUpsManagment.SelectedIndex + 1) + " / "
                + ((DataTable)Session["FollowUpSendList"]).Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }
        #endregion
        #endregion
    }
}
