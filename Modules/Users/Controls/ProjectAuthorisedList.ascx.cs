/*
 * Lets a user manage one person's project authorizations and view that person's treatment
 * authorizations, with the person chosen by a connected web part provider. Consommation stores the
 * selected key in session and then reloads everything in order. InitializeSessionList loads the
 * treatment list and header, FillLstAuthorisations splits the person's project rights between two
 * list boxes, FillLstAvailableProject lists the remaining projects, and FilterGridView filters,
 * sorts and binds the grid. The buttons and the menu delete and reinsert one authorization row per
 * selected project, then refill both lists. Grid state is held in session keys shared across
 * postbacks: the loaded list, the filtered view, the filter/sort object and the selected index.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Users;
using BLL;
using Objects.Commun;
using System.Web.Routing;
using skmMenu;
using AnthemExtensions;

namespace Modules.Users.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Users_Controls_ProjectAuthorisedList : System.Web.UI.UserControl
    {
        // Controls built by the compiled control class
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDesabled;
        protected Anthem.ImageButton ImgBtnVisu;
        protected Anthem.ImageButton ImgBtnUpdated;
        protected skmMenu.Menu MAuthorizations;
        protected Anthem.Panel PnlAuthorization;
        protected Anthem.Label LblDesabled;
        protected Anthem.ListBox LstDesabled;
        protected Anthem.Label LblVisu;
        protected Anthem.ListBox LstVisu;
        protected Anthem.Label LblAvailableProject;
        protected Anthem.ListBox LstAvailableProject;
        protected Anthem.Label LblUserName;
        protected Anthem.Label LblDataUserName;
        protected Anthem.Label LblProfile;
        protected Anthem.Label LblDataProfile;
        protected Anthem.Label LblFollowUp;
        protected Anthem.Label LblDataFollowUp;
        protected Anthem.CheckBox chkAccesOnly;
        protected Anthem.Panel PnlMenuDetail;
        protected AnthemExtensions.FilterTextBox TxtFilterModule;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterTreatment;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterAuthorisation;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVTreat;
        protected AnthemExtensions.GridView GvAuthorization;
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

        #region "Session"

        /// <summary>
        /// Filtered and sorted view of the treatment list that is bound to GVTreat. On a first read
        /// with no session entry it stores and returns a new empty list, so callers never get null.
        /// </summary>
        public List<TreatmentAuthorization> CurrentViewList
        {
            get
            {
                if ((Session["TreatmentAuthorizationCurrentViewList"] != null)) { return (List<TreatmentAuthorization>)Session["TreatmentAuthorizationCurrentViewList"]; }
                else { Session["TreatmentAuthorizationCurrentViewList"] = new List<TreatmentAuthorization>(); return (List<TreatmentAuthorization>)Session["TreatmentAuthorizationCurrentViewList"]; }
            }
            set { Session["TreatmentAuthorizationCurrentViewList"] = value; }
        }
        /// <summary>
        /// Key of the person whose authorizations are shown, set by Consommation. It returns an
        /// empty string when unset, which makes InitializeSessionList skip loading.
        /// </summary>
        public string InterveningKey
        {
            get { if (Session["P_InterveningKey"] != null) { return Session["P_InterveningKey"].ToString(); } return ""; }
            set { Session["P_InterveningKey"] = value; }
        }
        /// <summary>
        /// Treatment code of the selected grid row. PrdicateKey uses it to find the same row again
        /// after filtering or sorting. It is empty when no row is selected.
        /// </summary>
        public string TreatmentCode
        {
            get { if (Session["P_TreatmentCode"] != null) { return Session["P_TreatmentCode"].ToString(); } return ""; }
            set { Session["P_TreatmentCode"] = value; }
        }
        #endregion

        #region "Consommateur"

        /// <summary>
        /// Reloads only when the key differs from the stored one, so repeated calls with the same
        /// key leave the lists and grid untouched. The order matters: the treatment list must be in
        /// session before FilterGridView reads it, and both authorization lists must be filled
        /// before FillLstAvailableProject checks them to leave out assigned projects.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageInterveningCode c)
        {
            if (InterveningKey != c.SelectedKey)
            {
                InterveningKey = c.SelectedKey;
                this.InitializeSessionList();
                this.FillLstAuthorisations();
                this.FillLstAvailableProject();
                this.FilterGridView();
            }
        }
        #endregion

        #region "Events"

        /// <summary>
        /// Hover effects are added on every request, while the rest runs only on first load. It
        /// follows the same loading order as Consommation, and the menu is built before
        /// AuthorizationMenuContextuel is applied to it.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            this.AddSabierToControls();
            if (!IsPostBack)
            {
                this.InitializeSessionList();
                this.FillMenu();
                Commun.AuthorizationMenuContextuel(MAuthorizations, 2, Commun.PROJECTAUTHORISATIONTREAT, this.Page.User.Identity.Name, Profile.Culture);
                this.InitializeGlobalisation();
                this.FillLstAuthorisations();
                this.FillLstAvailableProject();
                this.FilterGridView();
            }
        }
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnVisu);
            Commun.AddSurvol(ImgBtnDesabled);
            Commun.AddSurvol(ImgBtnUpdated);
        }
        private void FillMenu()
        {
            Commun.SetStyleMnuCmd(MAuthorizations);
            // A single root item shows a down-arrow image taken from the session site path. Its
            // three sub-items carry the command names that MAuthorizations_MenuItemClick handles.
            MAuthorizations.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MAuthorizations.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDesabled, "DESABLED"));
            MAuthorizations.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuVisu, "VISU"));
            MAuthorizations.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuUpdate, "INITIAL"));
        }

        private void InitializeGlobalisation()
        {
            this.chkAccesOnly.Text = Resources.Projects.LblAccesOnly;
            // Column headers are set before the grids are bound so that the bound grids show the
            // localized text.
            GvAuthorization.Columns[0].HeaderText = Resources.Projects.LblProjet;
            GvAuthorization.Columns[1].HeaderText = Resources.Users.LblAuthorization;
            GVTreat.Columns[0].HeaderText = Resources.Users.LblModule;
            GVTreat.Columns[1].HeaderText = Resources.Users.LblTreatment;
            GVTreat.Columns[2].HeaderText = Resources.Users.LblAuthorization;
            this.GVTreat.DataBind();
            this.GvAuthorization.DataBind();
            this.GVTreat.UpdateAfterCallBack = true;
            this.GvAuthorization.UpdateAfterCallBack = true;
            this.LblProfile.Text = Resources.Users.LblProfile + " : ";
            this.LblUserName.Text = Resources.Users.LblName + " : ";
            this.LblFollowUp.Text = Resources.Users.LblFollowUp + " : ";
            this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            this.ImgBtnUpdated.ToolTip = Resources.Commun.MnuUpdatedProject;
            this.ImgBtnDesabled.ToolTip = Resources.Commun.MnuDesabledProject;
            this.ImgBtnVisu.ToolTip = Resources.Commun.MnuVisuProject;
            this.LblDesabled.Text = Resources.Commun.MnuDesabledProject;
            this.LblVisu.Text = Resources.Commun.MnuVisuProject;
            this.LblAvailableProject.Text = Resources.Commun.MnuUpdatedProject;
            // The three update buttons start hidden and are shown only when the current user's own
            // authorizations for this treatment include an UPDATE code. The export button stays
            // visible either way.
            this.ImgBtnDesabled.Visible = false;
            this.ImgBtnVisu.Visible = false;
            this.ImgBtnUpdated.Visible = false;
            List<TreatmentAuthorization> lstAcces = new List<TreatmentAuthorization>();
            lstAcces = UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Commun.PROJECTAUTHORISATIONTREAT, Profile.Culture);
            foreach (TreatmentAuthorization itm in lstAcces)
            {
                if (itm.AuthorizationCode == "UPDATE")
                {
                    this.ImgBtnDesabled.Visible = true;
                    this.ImgBtnVisu.Visible = true;
                    this.ImgBtnUpdated.Visible = true;
                }
            }
        }
        protected void ImgBtnDesabled_Click(object sender, ImageClickEventArgs e)
        {
            this.UpdateAuthorizations("DESABLED");
        }
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
        }
        protected void ImgBtnVisu_Click(object sender, ImageClickEventArgs e)
        {
            this.UpdateAuthorizations("VISU");
        }
        protected void ImgBtnUpdated_Click(object sender, System.EventArgs e)
        {
            this.UpdateAuthorizations("INITIAL");
        }
        #endregion

        #region "Methodes Privées"

        /// <summary>
        /// Lists every project from ProjectsList that is in neither LstDesabled nor LstVisu,
        /// matching on project code, so it must run after FillLstAuthorisations. Example: with
        /// projects A, B and C, where B is in LstVisu, only A and C are listed.
        /// </summary>
        private void FillLstAvailableProject()
        {
            List<Objects.Projects.Project> lst = new List<Objects.Projects.Project>();
            lst = ProjectManager.ProjectsList("Authorization", "", "", "", Profile.Culture);
            this.LstAvailableProject.Items.Clear();
            foreach (Objects.Projects.Project itm in lst)
            {
                ListItem li = new ListItem(itm.ProjectLabel, itm.ProjectCode);
                if (this.LstDesabled.Items.FindByValue(li.Value) == null)
                {
                    if (this.LstVisu.Items.FindByValue(li.Value) == null)
                    {
                        this.LstAvailableProject.Items.Add(li);
                    }
                }
            }
            this.LstAvailableProject.AutoUpdateAfterCallBack = true;
        }
        /// <summary>
        /// Loads the person's project authorizations. Entries coded VISU go to LstVisu and every
        /// other code goes to LstDesabled, so any code other than VISU is shown as disabled.
        /// </summary>
        private void FillLstAuthorisations()
        {
            List<Objects.Users.ProjectAuthorization> lst = new List<Objects.Users.ProjectAuthorization>();
            lst = UserManager.ProjectAuthorizationList("UserName", this.InterveningKey, "", Profile.Culture);
            this.LstVisu.Items.Clear();
            this.LstDesabled.Items.Clear();
            foreach (Objects.Users.ProjectAuthorization itm in lst)
            {
                ListItem li = new ListItem(itm.ProjectLabel, itm.ProjectCode);
                if (itm.AuthorizationCode == "VISU")
                {
                    this.LstVisu.Items.Add(li);
                }
                else
                {
                    this.LstDesabled.Items.Add(li);
                }
            }
            this.LstVisu.UpdateAfterCallBack = true;
            this.LstDesabled.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// For each selected item, deletes the person's existing authorization for that project
        /// and, unless the mode is INITIAL, inserts a new one with that mode. INITIAL therefore
        /// only removes the row, and the project returns to the available list on refill. Example:
        /// selecting P1 with mode VISU deletes any P1 row for the key and inserts P1/VISU.
        /// </summary>
        public void UpdateAuthorization(string mode, ListBox lst)
        {
            foreach (ListItem li in lst.Items)
            {
                if (li.Selected == true)
                {
                    ProjectAuthorization obj = new ProjectAuthorization();
                    obj.ProjectCode = li.Value;
                    obj.InterveningKey = this.InterveningKey;
                    obj.AuthorizationCode = mode;
                    // Both the created and the modified stamps take the current time and user,
                    // because the row is always written fresh after the delete.
                    obj.CreatedDate = DateTime.Now;
                    obj.CreatedBy = this.Page.User.Identity.Name;
                    obj.ModifiedDate = DateTime.Now;
                    obj.ModifiedBy = this.Page.User.Identity.Name;
                    obj.LastUpdate = DateTime.Now;
                    UserManager.ProjectAuthorizationsDelete("UserName&Project", obj);
                    if (mode != "INITIAL")
                    {
                        UserManager.ProjectAuthorizationsInsert("UserName", obj);
                    }
                }
            }
        }
        /// <summary>
        /// Applies the mode to selected items in all three list boxes, so selections across lists
        /// move together. The authorization lists are then refilled before the available list,
        /// which depends on them.
        /// </summary>
        public void UpdateAuthorizations(string mode)
        {
            this.UpdateAuthorization(mode, LstAvailableProject);
            this.UpdateAuthorization(mode, LstDesabled);
            this.UpdateAuthorization(mode, LstVisu);
            this.FillLstAuthorisations();
            this.FillLstAvailableProject();
        }
        #endregion

        #region "Event other control"

        /// <summary>
        /// Rewrites selected disabled projects as DESABLED and selected visible projects as VISU,
        /// then refills both lists.
        /// </summary>
        protected void RbtAuthorization_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.UpdateAuthorization("DESABLED", this.LstDesabled);
            this.UpdateAuthorization("VISU", this.LstVisu);
            this.FillLstAuthorisations();
            this.FillLstAvailableProject();
        }
        /// <summary>
        /// Command names match the sub-items built in FillMenu. Any other command does nothing.
        /// </summary>
        protected void MAuthorizations_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "DESABLED":
                    this.UpdateAuthorizations("DESABLED");
                    break;
                case "VISU":
                    this.UpdateAuthorizations("VISU");
                    break;
                case "INITIAL":
                    this.UpdateAuthorizations("INITIAL");
                    break;

            }
        }

        #endregion

        #region "Methodes Privées (Listing Authorisation)"

        /// <summary>
        /// Selects the grid row at value and stores that index in session for the next
        /// FillGridView. TreatmentCode follows the selection, or becomes empty when the index has
        /// no data key, for example when it is past the last row.
        /// </summary>
        private void InitializeSession(int value)
        {
            GVTreat.SelectedIndex = value;
            Session["TreatmentAuthorisedCurrentIndex"] = value;
            GVTreat.UpdateAfterCallBack = true;
            if (GVTreat.SelectedDataKey != null)
            {
                TreatmentCode = GVTreat.SelectedDataKey["TreatmentCode"].ToString();
            }
            else { TreatmentCode = ""; }
        }
        /// <summary>
        /// Stores the person's treatment authorization list in session, using the access-only query
        /// when the checkbox is ticked. A profile with no counted authorizations gets the
        /// NewProfileCode list, and a user without a profile code gets an empty list. When
        /// InterveningKey is empty nothing is loaded, and the previous session list and header stay
        /// as they were.
        /// </summary>
        private void InitializeSessionList()
        {
            Objects.Users.User ObjUser = new Objects.Users.User();
            if (!string.IsNullOrEmpty(this.InterveningKey))
            {
                ObjUser = UserManager.UsersGet("InterveningKey", this.InterveningKey, Profile.Culture);
                if (!string.IsNullOrEmpty(ObjUser.ProfileCode))
                {
                    if (UserManager.TreatmentAuthorizationsCount("ProfileCode", ObjUser.ProfileCode, "", ""))
                    {
                        if (chkAccesOnly.Checked)
                        {
                            Session["TreatmentAuthorisedList"] = UserManager.TreatmentAuthorizationList("AccesOnlyProfileCode", ObjUser.ProfileCode, this.InterveningKey, "", Profile.Culture);
                        }
                        else
                        {
                            Session["TreatmentAuthorisedList"] = UserManager.TreatmentAuthorizationList("ProfileCode", ObjUser.ProfileCode, this.InterveningKey, "", Profile.Culture);
                        }
                    }
                    else
                    {
                        Session["TreatmentAuthorisedList"] = UserManager.TreatmentAuthorizationList("NewProfileCode", "", "", "", Profile.Culture);
                    }
                }
                else
                {
                    Session["TreatmentAuthorisedList"] = new List<TreatmentAuthorization>();
                }
                this.FillHeader(ObjUser);
            }
        }
        /// <summary>
        /// Blanks the header labels when the user has no key, so a lookup with no match clears
        /// them.
        /// </summary>
        private void FillHeader(User objUser)
        {
            if (!string.IsNullOrEmpty(objUser.InterveningKey))
            {
                this.LblDataFollowUp.Text = objUser.FollowUpFlagLabel;
                this.LblDataProfile.Text = objUser.ProfileLabel;
                this.LblDataUserName.Text = objUser.InterveningName;
            }
            else
            {
                this.LblDataFollowUp.Text = "";
                this.LblDataProfile.Text = "";
                this.LblDataUserName.Text = "";
            }
            this.LblDataFollowUp.UpdateAfterCallBack = true;
            this.LblDataProfile.UpdateAfterCallBack = true;
            this.LblDataUserName.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Copies the three filter texts into the session filter object and keeps the matching rows
        /// as CurrentViewList. It then sorts those rows with the stored settings and binds the
        /// grid. Both session entries must already hold a filter object and a list.
        /// </summary>
        private void FilterGridView()
        {
            ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).Flag = true;
            ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).ModuleLabel = this.TxtFilterModule.Text;
            ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).TreatmentLabel = this.TxtFilterTreatment.Text;
            ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).AuthorizationLabel = this.TxtFilterAuthorisation.Text;
            CurrentViewList = ((List<TreatmentAuthorization>)Session["TreatmentAuthorisedList"]).FindAll(PrdicateFilter);
            this.SortData();
            this.FillGridView();
        }
        /// <summary>
        /// A row is kept only when Commun.IsEquals returns false for each of the three filter boxes
        /// against the matching label.
        /// </summary>
        private bool PrdicateFilter(TreatmentAuthorization obj)
        {
            if (Commun.IsEquals(TxtFilterModule, obj.ModuleLabel)) { return false; }
            if (Commun.IsEquals(TxtFilterTreatment, obj.TreatmentLabel)) { return false; }
            if (Commun.IsEquals(TxtFilterAuthorisation, obj.AuthorizationLabel)) { return false; }
            return true;
        }
        /// <summary>
        /// After binding, SetNewIndexs moves the stored index to the row that holds the selected
        /// treatment if that row is still in view. Otherwise the old index is reused.
        /// </summary>
        private void FillGridView()
        {
            GVTreat.DataSource = CurrentViewList;
            GVTreat.DataBind();
            this.SetNewIndexs();
            this.InitializeSession((int)Session["TreatmentAuthorisedCurrentIndex"]);
            this.GVTreat.UpdateAfterCallBack = true;
            Commun.ShowScroll(GVTreat, Unit.Pixel(783), PnlFilter, TxtFilterAuthorisation, Unit.Pixel(183), 9);

        }
        #endregion

        #region "Event GridView Authorisation"

        /// <summary>
        /// Refilters the grid, then resets the selection to the first row.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridView();
            InitializeSession(0);
        }
        /// <summary>
        /// Rebinds first so that the new index applies to the current view.
        /// </summary>
        protected void GVTreat_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            this.FillGridView();
            this.InitializeSession(e.NewSelectedIndex);
        }
        protected void GVTreat_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        }
        protected void chkAccesOnly_CheckedChanged(object sender, EventArgs e)
        {
            // Reloads the session list so the checkbox state takes effect at once.
            this.InitializeSessionList();
            this.FilterGridView();
        }
        /// <summary>
        /// True for the row whose treatment code equals TreatmentCode.
        /// </summary>
        private bool PrdicateKey(TreatmentAuthorization obj)
        {
            if (obj.TreatmentCode == TreatmentCode) { return true; }
            return false;
        }
        /// <summary>
        /// Example: if the selected treatment moves from position 3 to 0 after a sort, the stored
        /// index becomes 0. When FindIndex returns -1 the stored index is left unchanged.
        /// </summary>
        public void SetNewIndexs()
        {
            int Index;
            Index = CurrentViewList.FindIndex(PrdicateKey);
            if (Index != -1)
            {
                Session["TreatmentAuthorisedCurrentIndex"] = Index;
            }
        }
        /// <summary>
        /// Sorts CurrentViewList in place by the direction and column held in the session filter
        /// object.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new TreatmentAuthorizationCollection(((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).SortDirection, ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).SortColumn));
        }
        /// <summary>
        /// Each request toggles the direction, whichever column is clicked: Ascending becomes
        /// Descending, and any other value, including an unset one, becomes Ascending. The list is
        /// resorted and rebound without refiltering, and the selection follows the same treatment.
        /// </summary>
        protected void GVTreat_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((TreatmentAuthorization)Session["TreatmentAuthorisedFilter"]).SortColumn = e.SortExpression;
            this.SortData();
            this.GVTreat.DataSource = CurrentViewList;
            this.GVTreat.DataBind();
            this.SetNewIndexs();
            this.InitializeSession((int)Session["TreatmentAuthorisedCurrentIndex"]);
        }
        #endregion
    }
}
