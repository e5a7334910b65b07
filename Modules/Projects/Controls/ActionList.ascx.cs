using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ActionList : System.Web.UI.UserControl, Objects.Projects.IPartageVisibility
    {
        /// <summary>
        /// Typed view of the current profile; Culture is passed to every BLL lookup and Theme to
        /// row rendering and export data, so both must be set for the signed-in user.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Column layout the code relies on by index: columns 0 and 1 hold the row edit and delete
        /// images, columns 2 to 8 take the localized headers set in InitializeGlobalisation, and
        /// column 8 is shown only for projects whose ProportioningTypeCode is "1". Inserting or
        /// reordering columns in the markup shifts every index used below.
        /// </summary>
        protected global::AnthemExtensions.GridView GVActions;
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnDebut;
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        protected global::Anthem.ImageButton ImgBtnPrés;
        protected global::Anthem.ImageButton ImgBtnSuiv;
        protected global::Anthem.ImageButton ImgBtnNextPage;
        protected global::Anthem.ImageButton ImgBtnFin;
        protected global::Anthem.Label LblStatus;
        protected global::Anthem.Label LblSeparator;
        protected global::Anthem.Label LblNbrItem;
        /// <summary>
        /// Holds one root item whose sub-items carry the command names New, Edit, Delete, Form and
        /// FollowUp; MnuActions_MenuItemClick switches on those names.
        /// </summary>
        protected global::skmMenu.Menu MnuActions;
        protected global::Anthem.Panel PnlMenuAction;
        /// <summary>
        /// Each filter text box is paired with an image button; the six box values are copied into
        /// Session["ActionFilter"] by FilterGridViewActions and read back by
        /// PositionFilterGridViewActions.
        /// </summary>
        protected global::AnthemExtensions.FilterTextBox TxtFilterTimingModeLabel;
        protected global::Anthem.ImageButton ImgBtnFilter3;
        protected global::AnthemExtensions.FilterTextBox TxtFilterActionLabel;
        protected global::Anthem.ImageButton ImgBtnFilter0;
        protected global::AnthemExtensions.FilterTextBox TxtFilterRoleSourceLabel;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterRoleDestinationLabel;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.FilterTextBox TxtFilterActivityFlagLabel;
        protected global::Anthem.ImageButton ImgBtnFilter4;
        protected global::AnthemExtensions.FilterTextBox TxtFilterEchantillonFlagLabel;
        protected global::Anthem.ImageButton ImgBtnFilter5;
        protected global::Anthem.Panel PnlFilter;

        #region " VARIABLES "

        //**SESSION
        public string ActionLabel
        {
            // Like the other string properties in this region, the value lives in Session rather
            // than ViewState, so it survives across requests and is shared with anything else in
            // the session that reads the same key; a missing key reads as an empty string, never
            // null.
            get
            {
                if (Session["C_ActionLabel"] != null)
                {
                    return Session["C_ActionLabel"].ToString();
                }

                return "";
            }
            set { Session["C_ActionLabel"] = value; }
        }

        /// <summary>
        /// The list the grid is bound to, after filtering and sorting.
        /// </summary>
        public System.Collections.Generic.List<Objects.Projects.ActionBelvonia> CurrentViewList
        {
            // The getter creates and stores an empty list when the key is missing, so callers
            // never receive null. Sorting or indexing through this property acts on the very list
            // held in Session.
            get
            {
                if (Session["ActionCurrentViewList"] != null)
                {
                    return (System.Collections.Generic.List<Objects.Projects.ActionBelvonia>)Session["ActionCurrentViewList"];
                }
                else
                {
                    Session["ActionCurrentViewList"] = new System.Collections.Generic.List<Objects.Projects.ActionBelvonia>();
                    return (System.Collections.Generic.List<Objects.Projects.ActionBelvonia>)Session["ActionCurrentViewList"];
                }
            }
            set
            {
                Session["ActionCurrentViewList"] = value;
            }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string ProjectCode
        {
            get
            {
                if (Session["C_ProjectCode"] != null)
                {
                    return Session["C_ProjectCode"].ToString();
                }

                return "";
            }
            // The setter only stores the code; it does not reload the list, so callers such as
            // Consommation must call InitializeSessionList afterwards.
            set { Session["C_ProjectCode"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string Mode
        {
            get
            {
                if (Session["C_Mode"] != null)
                {
                    return Session["C_Mode"].ToString();
                }

                return "";
            }
            set { Session["C_Mode"] = value; }
        }
        
        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string PatientCode
        {
            get
            {
                if (Session["C_PatientCode"] != null)
                {
                    return Session["C_PatientCode"].ToString();
                }

                return "";
            }
            set { Session["C_PatientCode"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string InterveningKey
        {
            get
            {
                if (Session["C_InterveningKey"] != null)
                {
                    return Session["C_InterveningKey"].ToString();
                }

                return "";
            }
            set { Session["C_InterveningKey"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string InterveningRole
        {
            get
            {
                if (Session["C_InterveningRole"] != null)
                {
                    return Session["C_InterveningRole"].ToString();
                }

                return "";
            }
            set { Session["C_InterveningRole"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string SectorCode
        {
            get
            {
                if (Session["C_SectorCode"] != null)
                {
                    return Session["C_SectorCode"].ToString();
                }

                return "";
            }
            set { Session["C_SectorCode"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string StructCode
        {
            get
            {
                if (Session["C_StructCode"] != null)
                {
                    return Session["C_StructCode"].ToString();
                }

                return "";
            }
            set { Session["C_StructCode"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string FormCode
        {
            get
            {
                if (Session["C_FormCode"] != null)
                {
                    return Session["C_FormCode"].ToString();
                }

                return "";
            }
            set { Session["C_FormCode"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string ActionCode
        {
            // The key differs from the "C_" pattern used by the other properties;
            // InitializeSession writes it from the selected grid row, and PrdicateKey and the Edit
            // popup URL read it.
            get
            {
                if (Session["ActionSelectedKey"] != null)
                {
                    return Session["ActionSelectedKey"].ToString();
                }

                return "";
            }
            set { Session["ActionSelectedKey"] = value; }
        }

        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        public string FollowupCode
        {
            get
            {
                if (Session["C_FollowupCode"] != null)
                {
                    return Session["C_FollowupCode"].ToString();
                }

                return "";
            }
            set { Session["C_FollowupCode"] = value; }
        }

        #endregion

        #region " WEBCONNECTIONS "

        /// <summary>
        /// Web part provider endpoint for the connection named "FournisseurConsommateur"; it hands
        /// out this control itself as the shared interface.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageVisibility IPartageVisibility()
        {
            return (Objects.Projects.IPartageVisibility)this;
        }

        /// <summary>
        /// Reads as true only when the session key exists and converts to true;
        /// InitializeGlobalisation resets it to false and sets it to true for any UPDATE
        /// authorization the user holds.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                return ((Session["C_IsAuthorized"] != null) && (System.Convert.ToBoolean(Session["C_IsAuthorized"])));
            }
            set
            {
                Session["C_IsAuthorized"] = value;
            }
        }

        /// <summary>
        /// Web part consumer endpoint for the same connection name, called with the provider's
        /// current project code.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageProjectCode c)
        {
            // The reload runs when the project changed or when Session["IsFormGenerated"] is true,
            // which the Form and FollowUp commands set so that generated data shows up even for
            // the same project. The unboxing cast requires that key to hold a bool; a missing
            // value throws.
            if (ProjectCode != c.ProjectCode || (bool)(Session["IsFormGenerated"]) == true)
            {
                ProjectCode = c.ProjectCode;

                // The list must be reloaded before filtering, because FilterGridViewActions builds
                // the view from Session["ActionList"]; the menu is filled after
                // InitializeGlobalisation so that it reads the freshly computed IsAuthorized.
                InitializeSessionList();
                InitializeGlobalisation();

                PositionFilterGridViewActions();
                FilterGridViewActions();                
                FillMenuAction();

                Objects.Commun.Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVActions, 0, 1, -1, PnlMenuAction, MnuActions, null, null);
            }
        }

        #endregion

        #region " BASE PAGE LOAD "

        /// <summary>
        /// Builds the grid only on the first request; later postbacks and Anthem callbacks rely on
        /// Session and on the handlers below to keep the grid current.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
			//
            // AddSabierToControls
            //
            AddSabierToControls();

			// Order matters here: authorization must come before FillMenuAction, which enables the
			// menu from IsAuthorized; PageSize must be set before filtering, because SetNewIndexs
			// and InitializeSession convert positions with it; and PositionFilterGridViewActions
			// must come before FilterGridViewActions, which reads the text boxes back into the
			// saved filter.
			if (!IsPostBack)
            {
                InitializeSessionList();
                InitializeGlobalisation();

                // The page size comes from the parameter table entry "03" and goes through
                // Convert.ToInt32, so a non-numeric value throws here.
                GVActions.PageSize = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code","03").Value);
				
				// La position de ses phrases est sensible
				FillMenuAction(); 
                PositionFilterGridViewActions();
                FilterGridViewActions();
				
				Objects.Commun.Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVActions, 0, 1, -1, PnlMenuAction, MnuActions, null, null);
			}
        }

        /// <summary>
        /// Applies the shared hover behavior to the export and navigation image buttons; it runs on
        /// every load, including postbacks.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }
        
        /// <summary>
        /// Besides setting localized texts, this hides the edit and delete columns and recomputes
        /// IsAuthorized from the user's authorizations for ACTIONTREAT in the current culture.
        /// </summary>
        private void InitializeGlobalisation()
        {
            //
            // ImgBtn
            //
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            // Tooltips are set only on the first load and on project changes; they persist
            // afterwards through the controls' state.
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            //
            // GVActions
            //
            GVActions.Columns[2].HeaderText = Resources.Projects.LblTimingModeLabel;
            GVActions.Columns[3].HeaderText = Resources.Projects.LblForm;
            GVActions.Columns[4].HeaderText = Resources.Projects.LblActionlabel;
            GVActions.Columns[5].HeaderText = Resources.Projects.LblRoleSourceLabel;
            GVActions.Columns[6].HeaderText = Resources.Projects.LblRoleDestinationLabel;
            GVActions.Columns[7].HeaderText = Resources.Projects.LblActive;
            GVActions.Columns[8].HeaderText = Resources.Projects.LblEchantillonFlagLabel;

            //
            // Filter
            //
            ImgBtnFilter0.ToolTip =Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            
            //
            // By default: Nobody can't do UPATE, DELETE,RESTORE
            //
            GVActions.Columns[0].Visible = false;
            GVActions.Columns[1].Visible = false;

            IsAuthorized = false;
            System.Collections.Generic.List<Objects.Users.TreatmentAuthorization> lstAutorizations = new System.Collections.Generic.List<Objects.Users.TreatmentAuthorization>();
            // The list starts empty, so a user with no rows here keeps the edit and delete columns
            // hidden and IsAuthorized false; several UPDATE rows change nothing further.
            lstAutorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.ACTIONTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization Autorization in lstAutorizations)
            {
                //
                // Autorization for UPDATE, DELETE,RESTORE
                //
                if (Autorization.AuthorizationCode == "UPDATE")
                {
                    GVActions.Columns[0].Visible = true;
                    GVActions.Columns[1].Visible = true;
                    IsAuthorized = true;
                }
            }
            GVActions.DataBind();
        }

        /// <summary>
        /// Rebuilds the menu from scratch each time, so repeated calls never duplicate items.
        /// </summary>
        private void FillMenuAction()
        {
            //
            // Behavior MnuActions
            //
            MnuActions.Items.Clear();
            Objects.Commun.Commun.SetStyleMnuCmd(MnuActions);
            // The root item has no text, only the arrow image under the site path;
            // Session["SitePath"] must be set, or the ToString call throws.
            MnuActions.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuActions.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MnuActions.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MnuActions.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            MnuActions.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuGenerateForm, "Form"));
            MnuActions.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuGenerateFollowUp, "FollowUp"));
            // The root item, and with it every sub-item, is enabled only when the project passes
            // IsUpdatedProject and the user is authorized; in every other case it is disabled.
            if (Objects.Commun.Commun.IsUpdatedProject(ProjectCode))
            {
                if (IsAuthorized)
                {
                    MnuActions.Items[0].Enabled = true;
                }
                else
                {
                    MnuActions.Items[0].Enabled = false;
                }
            }
            else
            {
                MnuActions.Items[0].Enabled = false;
            }
            // Marks the Anthem panel for re-rendering so the rebuilt menu also appears after a
            // callback.
            PnlMenuAction.UpdateAfterCallBack = true;
        }


        /// <summary>
        /// Rebinds to the current view and flags the grid for re-rendering on Anthem callbacks;
        /// several methods call it repeatedly after they change the page or the selection.
        /// </summary>
        public void BindData()
        {
            GVActions.DataSource = CurrentViewList;
            GVActions.DataBind();
            GVActions.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Runs after the view list has changed: bind, locate the selected action's new page and
        /// row, apply that selection, then refresh the counters and the optional sample column.
        /// </summary>
        public void FillGridViewActions()
        {
            BindData();
            SetNewIndexs();
            // SetNewIndexs leaves the session indexes untouched when the selected action is no
            // longer in the view, so the previous row number is reused and InitializeSession
            // resets it to 0 if it falls beyond the page.
            InitializeSession((int)Session["ActionCurrentIndex"]);
            FillLblCurrentItem();
            ShowEchantillonFlag();
        }

        /// <summary>
        /// Loads the project to decide whether column 8 and its filter are shown, and sizes the
        /// grid and filter panel to match.
        /// </summary>
        private void ShowEchantillonFlag()
        {
            //
            // EchantillonFlag
            //
            Objects.Projects.Project objProject = new Objects.Projects.Project();
            objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            // Both widths are reset to 1224 before the branch, so the 100-pixel reduction below
            // never adds up over repeated calls: each call yields 1224 or 1124, never 1024.
            GVActions.Width = Unit.Pixel(1224);
            PnlFilter.Width = Unit.Pixel(1224);
            if (objProject.ProportioningTypeCode == "1")
            {
                GVActions.Columns[8].Visible = true;
                ImgBtnFilter5.Visible = true;
                TxtFilterEchantillonFlagLabel.Visible = true;
                Objects.Commun.Commun.ShowScroll(GVActions, Unit.Pixel(1224), PnlFilter, TxtFilterRoleDestinationLabel, Unit.Pixel(200), 6);
            }
            else
            {
                GVActions.Columns[8].Visible = false;
                ImgBtnFilter5.Visible = false;
                TxtFilterEchantillonFlagLabel.Visible = false;
                // Without the sample column the grid narrows by 100 pixels, from 1224 to 1124, and
                // the filter panel follows it so the filter boxes stay aligned with the columns.
                GVActions.Width = Unit.Pixel(Convert.ToInt32(GVActions.Width.Value) - 100);
                PnlFilter.Width = GVActions.Width;
                Objects.Commun.Commun.ShowScroll(GVActions, Unit.Pixel(1124), PnlFilter, TxtFilterRoleDestinationLabel, Unit.Pixel(200), 6);
            }
            // These two controls are flagged for re-rendering so that a visibility change also
            // reaches the browser on a callback.
            ImgBtnFilter5.UpdateAfterCallBack = true;
            TxtFilterEchantillonFlagLabel.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Runs for every bound row: edit and delete tooltips go on cells 0 and 1, then the row
        /// attributes and image arguments are added. Row_Editing and Row_Deleting later read an
        /// image's CommandArgument as a row index.
        /// </summary>
        protected void GVActions_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.AddToolTipToRow(e, 
                                                  0, 
                                                  1, 
                                                  Resources.Commun.MnuEdit, 
                                                  Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page,Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        #endregion

        #region " FILTER "

        /// <summary>
        /// This copies the saved filter back into the textboxes only when Flag is set. Flag is set
        /// by FilterGridViewActions. Otherwise every filter box is cleared. It assumes
        /// Session["ActionFilter"] holds an ActionBelvonia.
        /// </summary>
        private void PositionFilterGridViewActions()
        {
            if (((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).Flag)
            {
                TxtFilterActionLabel.Text = ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).ActionLabel;
                TxtFilterRoleSourceLabel.Text = ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).RoleSourceLabel;
                TxtFilterRoleDestinationLabel.Text = ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).RoleDestinationLabel;
                TxtFilterTimingModeLabel.Text = ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).TimingModeLabel;
                TxtFilterActivityFlagLabel.Text = ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).ActivityFlagLabel;
                TxtFilterEchantillonFlagLabel.Text = ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).EchantillonFlagLabel;
            }
            else
            {
                TxtFilterActionLabel.Text = "";
                TxtFilterRoleSourceLabel.Text = "";
                TxtFilterRoleDestinationLabel.Text = "";
                TxtFilterTimingModeLabel.Text = "";
                TxtFilterActivityFlagLabel.Text = "";
                TxtFilterEchantillonFlagLabel.Text ="";
            
            }
        }

        /// <summary>
        /// Predicate for List.FindAll, where true keeps the item. An action is dropped as soon as
        /// any one of the six IsEquals calls returns true for its text box and field, and kept only
        /// when all six return false.
        /// </summary>
        private Boolean PrdicateFilter(Objects.Projects.ActionBelvonia obj)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterActionLabel, obj.ActionLabel) ||
                Objects.Commun.Commun.IsEquals(TxtFilterRoleSourceLabel, obj.RoleSourceLabel) ||
                Objects.Commun.Commun.IsEquals(TxtFilterRoleDestinationLabel, obj.RoleDestinationLabel) ||
                Objects.Commun.Commun.IsEquals(TxtFilterActivityFlagLabel, obj.ActivityFlagLabel) ||
                Objects.Commun.Commun.IsEquals(TxtFilterEchantillonFlagLabel, obj.EchantillonFlagLabel) ||
                Objects.Commun.Commun.IsEquals(TxtFilterTimingModeLabel, obj.TimingModeLabel))
                return false;
            return true;

        }

        /// <summary>
        /// Saves the six text box values with Flag set, so a later PositionFilterGridViewActions
        /// restores them, then rebuilds the view from the unfiltered session list.
        /// </summary>
        private void FilterGridViewActions()
        {
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).Flag = true;
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).ActionLabel = TxtFilterActionLabel.Text;
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).RoleSourceLabel = TxtFilterRoleSourceLabel.Text;
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).RoleDestinationLabel = TxtFilterRoleDestinationLabel.Text;
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).TimingModeLabel = TxtFilterTimingModeLabel.Text;
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).ActivityFlagLabel = TxtFilterActivityFlagLabel.Text;
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).EchantillonFlagLabel = TxtFilterEchantillonFlagLabel.Text;

            // FindAll returns a new list, so the view is replaced rather than trimmed, and
            // Session["ActionList"] keeps every action for later filters. The filter is always
            // applied before sorting.
            CurrentViewList = ((System.Collections.Generic.List<Objects.Projects.ActionBelvonia>)Session["ActionList"]).FindAll(PrdicateFilter);
            SortData();

            FillGridViewActions();

        }

        #endregion

        #region " GRIDVIEW "

        /// <summary>
        /// Each header click flips the stored direction whatever the column: Ascending becomes
        /// Descending, and any other value, including an empty one, becomes Ascending. Switching to
        /// a new column therefore keeps the flipped direction from the previous click.
        /// </summary>
        protected void GVActions_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).SortColumn = e.SortExpression;
            // Sorting reorders the view, so SetNewIndexs must find the selected action's new page
            // and row before InitializeSession applies them.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ActionCurrentIndex"]);
        }

        #endregion

        #region " PRINTING "

        /// <summary>
        /// Builds the export data from the current filtered view, registers it with the edition
        /// layer, stores the grid and a fresh DataTable in Session, and opens the export options
        /// popup through an Anthem client script.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            //
            // Treatment handling.
            //
            System.Collections.Generic.List<Objects.Editions.EditionData> lstDataActions = ActionsListEdition(CurrentViewList);

            //
            // Filter
            //
            System.Collections.Generic.List<Objects.Editions.EditionFilter> myLstFilters = LstActionsFilter();

            //
            // Edition
            //
            Objects.Editions.Edition.InitDataExport(GetTitle(), lstDataActions, myLstFilters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(),GetFileName());

            //
            // Datagrid
            //
            Session["GridView"] = GVActions;

            //
            // Datatable
            //
            ((System.Data.DataTable)Session["DataTable"]).Rows.Clear();
            // The earlier Rows.Clear requires Session["DataTable"] to already hold a DataTable;
            // the table is then replaced with one built from CurrentViewList.
            Session["DataTable"] = ConvertToDataTable();

            // An empty view opens no popup; the user gets a no-data alert instead.
            if (lstDataActions.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(
                    String.Format(
                        "gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx?Coche=1" +
                                "','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Clears the user's temporary files before returning the name. Because it is an argument
        /// to InitDataExport, the clean-up runs after GetTitle and the other earlier arguments are
        /// evaluated and before the export is initialized.
        /// </summary>
        private string GetFileName()
        {
            // Delete before Generate
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            // The name is the user name, an underscore and the page title after its last colon and
            // the following character. For a user "user1" and a title "Projects : Action list",
            // LastIndexOf gives 9 and the result is "user1_Action list". With no colon the index
            // is 1, so only the first character is dropped; a title ending in its last colon
            // throws.
            return this.Page.User.Identity.Name + "_"
                                 + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Maps the site-relative report template under Session["SitePath"] to a physical path.
        /// </summary>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/ActionList.rpt");
        }

        /// <summary>
        /// The title is looked up in the "SIMEDITION" references under the key ACTIONTREAT followed
        /// by "01", in the profile culture.
        /// </summary>
        private string GetTitle()
        {
            string strAuthorizationCode = Objects.Commun.Commun.ACTIONTREAT + "01";
            //
            // Printing title
            //
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", strAuthorizationCode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Builds the table stored in Session["DataTable"], with one row per action in the current
        /// filtered and sorted view.
        /// </summary>
        private System.Data.DataTable ConvertToDataTable()
        {
            System.Data.DataTable datatable = new System.Data.DataTable();

            //============================================================
            // START SCHEMA OF COLUMNS TO EXPORT
            //============================================================
            datatable.Columns.Add(new DataColumn("ActionLabel", typeof(String)));
            datatable.Columns.Add(new DataColumn("RoleSourceLabel", typeof(String)));
            datatable.Columns.Add(new DataColumn("RoleDestinationLabel", typeof(String)));
            datatable.Columns.Add(new DataColumn("TimingModeLabel", typeof(String)));
            datatable.Columns.Add(new DataColumn("TimingReferenceLabel", typeof(String)));

            datatable.Columns.Add(new DataColumn("FormCode", typeof(String)));
            datatable.Columns.Add(new DataColumn("FormFlagLabel", typeof(String)));
            //============================================================
            // END SCHEMA OF COLUMNS TO EXPORT
            //============================================================
            DataRow dataRow;

            // Only five of the seven columns are assigned per row; the other two stay DBNull in
            // every row.
            foreach (Objects.Projects.ActionBelvonia item in CurrentViewList)
            {
                dataRow = datatable.NewRow();

                dataRow["ActionLabel"] = item.ActionLabel;
                dataRow["RoleSourceLabel"] = item.RoleSourceLabel;
                dataRow["RoleDestinationLabel"] = item.RoleDestinationLabel;
                dataRow["TimingModeLabel"] = item.TimingModeLabel;

                dataRow["FormCode"] = item.FormCode;

                datatable.Rows.Add(dataRow);
            }
            return datatable;
        }


        /// <summary>
        /// Pairs each column header, as localized in InitializeGlobalisation, with the filter text
        /// currently typed for that column, for four of the filterable columns.
        /// </summary>
        private System.Collections.Generic.List<Objects.Editions.EditionFilter> LstActionsFilter()
        {
            System.Collections.Generic.List<Objects.Editions.EditionFilter> myLstFilters = new System.Collections.Generic.List<Objects.Editions.EditionFilter>();
            myLstFilters.Add(new Objects.Editions.EditionFilter(GVActions.Columns[2].HeaderText, TxtFilterTimingModeLabel.Text));
            myLstFilters.Add(new Objects.Editions.EditionFilter(GVActions.Columns[4].HeaderText, TxtFilterActionLabel.Text));
            myLstFilters.Add(new Objects.Editions.EditionFilter(GVActions.Columns[5].HeaderText, TxtFilterRoleSourceLabel.Text));
            myLstFilters.Add(new Objects.Editions.EditionFilter(GVActions.Columns[6].HeaderText, TxtFilterRoleDestinationLabel.Text));
            return myLstFilters;
        }

        /// <summary>
        /// Maps each action to an export record in grid column order: timing mode, action label,
        /// source role and destination role in DataField1 to DataField4, plus the profile theme in
        /// DataField10.
        /// </summary>
        public System.Collections.Generic.List<Objects.Editions.EditionData> ActionsListEdition(System.Collections.Generic.List<Objects.Projects.ActionBelvonia> lstData)
        {
            System.Collections.Generic.List<Objects.Editions.EditionData> myLstData = new System.Collections.Generic.List<Objects.Editions.EditionData>();
            foreach (Objects.Projects.ActionBelvonia objData in lstData)
            {
                Objects.Editions.EditionData myData = new Objects.Editions.EditionData();
                myData.DataField1 = (objData.TimingModeLabel);
                myData.DataField2 = (objData.ActionLabel);
                myData.DataField3 = (objData.RoleSourceLabel);
                myData.DataField4 = (objData.RoleDestinationLabel);
                myData.DataField10 = (Profile.Theme);
                myLstData.Add(myData);
            }
            return myLstData;
        }

        #endregion

        #region " BEHAVIOR GRIDVIEW AND WEBPAGE "

        /// <summary>
        /// Applies the stored page and the requested row, then copies the selected row's keys into
        /// ActionCode, FormCode and ActionLabel, which the menu commands, popups and deletes read.
        /// </summary>
        private void InitializeSession(int value)
        {
            // A stored page index is used only while it is below PageCount; otherwise the stored
            // value is overwritten with the grid's current PageIndex. For example, stored page 3
            // with PageCount 2 leaves the grid where it is and stores its index.
            if ((int)Session["ActionCurrentPageIndex"] < GVActions.PageCount)
            {
                GVActions.PageIndex = (int)Session["ActionCurrentPageIndex"];
            }
            else
            {
                Session["ActionCurrentPageIndex"] = GVActions.PageIndex;
            }
            // Binding first makes Rows.Count reflect the page just chosen, so the clamp below
            // tests against the right row count.
            BindData();
            // A row past the end of the page falls back to the first row: asking for row 7 on a
            // page of 5 rows selects row 0. A negative value is passed through unchanged.
            if (value >= GVActions.Rows.Count) { value = 0; }
            GVActions.SelectedIndex = value;
            Session["ActionCurrentIndex"] = value;

            BindData();

            // With no selected key, for example on an empty grid, the three session values are
            // cleared so that no stale action stays selected.
            if (GVActions.SelectedDataKey != null)
            {
                ActionCode = GVActions.SelectedDataKey["ActionCode"].ToString();
                FormCode = GVActions.SelectedDataKey["FormCode"].ToString();
                ActionLabel = GVActions.SelectedDataKey["ActionLabel"].ToString();
            }
            else
            {
                ActionCode = "";
                FormCode = "";
                ActionLabel = "";
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Reloads every action of ProjectCode into Session["ActionList"], the unfiltered source
        /// FilterGridViewActions reads. SortData orders CurrentViewList, not this new list; the
        /// view built from it is sorted again when the filter runs.
        /// </summary>
        private void InitializeSessionList()
        {
            Session["ActionList"] = BLL.ProjectManager.ActionsList("ProjectCode", ProjectCode, "", Profile.Culture);
            SortData();
        }

        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }

        /// <summary>
        /// Handles the menu sub-item commands. Edit, Delete, Form and FollowUp act only when a grid
        /// row is selected and use the session-backed keys set by InitializeSession.
        /// </summary>
        protected void MnuActions_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            int intIndexnew, intNext, intCount;
            Objects.Projects.ActionBelvonia objActionCurrent = new Objects.Projects.ActionBelvonia();
            Objects.Projects.ActionBelvonia objActionNext = new Objects.Projects.ActionBelvonia();

            BLL.Delegate myDelegate = null;
            BLL.Delegate myDelegateFollowUp = null;
            BLL.Delegate myDelegateFormHeader = null;

            switch (e.CommandName)
            {
                 // Opens the new action popup by writing a script into the response, passing
                 // ProjectCode in the query string.
                 case "New":
                    // Cutting for script block
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ActionsNew.aspx?ProjectCode=" + ProjectCode + "\"," +
                        "'ActionsNew','left=300,top=150,width=325,height=475,toolbar=0,status=0,directories=0," +
                        "menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    break;
                    
                case "Edit":
                    if (GVActions.SelectedDataKey != null)
                    {
                        // Cutting for script block
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ActionsEdit.aspx?ProjectCode=" + ProjectCode +
                            "&ActionCode=" + ActionCode + "\","+
                        "'ActionEdit','left=300,top=150,width=325,height=475,toolbar=0,status=0,directories=0," +
                        "menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    break;
                    
                // Deletion is refused when anything depends on the key built as ProjectCode, a
                // dash and FormCode, for example "P1-3".
                case "Delete":
                    if (GVActions.SelectedDataKey != null)
                    {
                        objActionCurrent = new Objects.Projects.ActionBelvonia();
                        objActionNext = new Objects.Projects.ActionBelvonia();

                        intCount = Objects.Commun.Commun.DependencyCount("00", "ACTION", ProjectCode + 
                            "-" + FormCode);
                        if (intCount == 0)
                        {
                            // Turns the row on the page into a position in CurrentViewList; the
                            // last item of the view is taken for comparison.
                            intIndexnew = Objects.Commun.Commun.GetIndex(GVActions.PageIndex, GVActions.PageSize, (int)Session["ActionCurrentIndex"]);
                            intNext = CurrentViewList.Count - 1;
                            if (intIndexnew < CurrentViewList.Count && intNext < CurrentViewList.Count)
                            {
                                objActionCurrent = CurrentViewList[intIndexnew];
				
                                objActionNext = CurrentViewList[intNext];
                                // Deletion goes ahead only when the selected action's timing mode
                                // equals the last action's or is numerically greater. With current
                                // "2" and last "2" the string test succeeds without parsing; with
                                // current "1" and last "3" the user is told to delete the later
                                // action first. Unequal codes must parse as integers.
                                if (objActionCurrent.TimingModeCode == objActionNext.TimingModeCode || System.Convert.ToInt32(objActionCurrent.TimingModeCode) > System.Convert.ToInt32(objActionNext.TimingModeCode))
                                {
                                    myDelegate = new BLL.Delegate(this.ActionsDelete);
                                    // The delegate runs ActionsDelete only after the user
                                    // confirms; "#1" in the message is replaced with the selected
                                    // action's label.
                                    BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", ActionLabel), myDelegate);
                                }
                                else
                                {
                                    BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgMustDeleteLaterAction);
                                }
                            }
                        }
                        else
                        {
                            BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                        }
                    }
                    break;

                // No FORMPROJECTFORMCODE dependency means follow-ups are generated at once; if one
                // exists but no FORMDATAPROJECTFORMCODE dependency, the user must confirm; if both
                // exist, generation is refused.
                case "FollowUp":
                    if (GVActions.SelectedDataKey != null)
                    {
                        if (Objects.Commun.Commun.DependencyCount("00", "FORMPROJECTFORMCODE", ProjectCode + 
                            "-" + FormCode) == 0)
                        {
                            CreateAction();
                        }
                        else
                        {
                            if (Objects.Commun.Commun.DependencyCount("00", "FORMDATAPROJECTFORMCODE", 
                                ProjectCode + "-" + FormCode) == 0)
                            {
                                myDelegateFollowUp = new BLL.Delegate(this.CreateAction);
                                BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmGeneratedAction.Replace("#1", ActionLabel), myDelegateFollowUp);
                            }
                            else
                            {
                                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgDeniedGeneratedAction.Replace("#1", ActionLabel));
                            }
                        }
                        // Set whichever branch ran, so the next Consommation call reloads the list
                        // even when the project code is unchanged.
                        Session["IsFormGenerated"] = true;
                    }   
                    break;

                // Same three-way dependency check as FollowUp, but it generates the form header
                // through CreateFormHeader.
                case "Form":
                    if (GVActions.SelectedDataKey != null)
                    {
                        if (Objects.Commun.Commun.DependencyCount("00", "FORMPROJECTFORMCODE", ProjectCode +
                            "-" + FormCode) == 0)
                        {
                            CreateFormHeader();
                        }
                        else
                        {
                            
                            if (Objects.Commun.Commun.DependencyCount("00", "FORMDATAPROJECTFORMCODE", 
                                ProjectCode + "-" + FormCode) == 0)
                            {
                                myDelegateFormHeader = new BLL.Delegate(this.CreateFormHeader);
                                BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmGeneratedAction.Replace("#1", ActionLabel), myDelegateFormHeader);
                            }
                            else
                            {
                                BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgDeniedGeneratedAction.Replace("#1", ActionLabel));
                            }
                        }
                        Session["IsFormGenerated"] = true;
                    }
                    break;
            }
        }
        
        /// <summary>
        /// Regenerates follow-ups for the selected ActionCode through the "OneActionForAllPateint"
        /// mode; it runs either at once or from the confirmation delegate.
        /// </summary>
        private  void CreateAction()
        {
            BLL.ProjectManager.FollowUpsManagment("OneActionForAllPateint", ProjectCode, ActionCode, "");
        }

        /// <summary>
        /// Gives the selected action a form code equal to its sequence number and writes a matching
        /// form header.
        /// </summary>
        private void CreateFormHeader()
        {
            // The parameter "04" is the prefix of the reduced label; for sequence 4 the header
            // gets FormCode "4" and ReducedLabel prefix + " 4".
            String strReducedLabel = BLL.CommunManager.ParametersGet("Code", "04").Value;

            Objects.Projects.FormHeader objFormHeader = new Objects.Projects.FormHeader();
            Objects.Projects.ActionBelvonia objAction = new Objects.Projects.ActionBelvonia();

            int intIndexnew = Objects.Commun.Commun.GetIndex(GVActions.PageIndex, GVActions.PageSize, (int)Session["ActionCurrentIndex"]);
            // The index is recomputed from the grid's page and Session["ActionCurrentIndex"]; a
            // position outside the view does nothing.
            if (intIndexnew < CurrentViewList.Count)
            {
                objAction = CurrentViewList[intIndexnew];

                objAction.FormCode = objAction.SequenceAction.ToString();
                BLL.ProjectManager.ActionsUpdate("FormAction", objAction);

                objFormHeader.ProjectCode = objAction.ProjectCode;
                objFormHeader.FormCode = objAction.FormCode;
                objFormHeader.FormLabel = objAction.ActionLabel;
                objFormHeader.ReducedLabel = strReducedLabel + " " + objAction.SequenceAction;

                objFormHeader.CreatedDate = System.DateTime.Now;
                objFormHeader.CreatedBy = this.Page.User.Identity.Name;
                objFormHeader.ModifiedDate = System.DateTime.Now;
                objFormHeader.ModifiedBy = this.Page.User.Identity.Name;
                objFormHeader.LastUpdate = System.DateTime.Now;

                // Any existing header with this form code is deleted before the insert, so
                // generating again replaces the header rather than adding a second one.
                BLL.ProjectManager.FormHeadersDelete("FormCode", objFormHeader);
                BLL.ProjectManager.FormHeadersInsert("Insert", objFormHeader);
            }
        }

        /// <summary>
        /// Runs after the user confirms. It removes the selected action's form header, when
        /// FormCode is set, then its follow-ups, then the action itself, regenerates follow-ups for
        /// that action code, and rebuilds the view.
        /// </summary>
        private void ActionsDelete()
        {
            Objects.Projects.ActionBelvonia objAction = new Objects.Projects.ActionBelvonia();

            int intCurrentIndex = Objects.Commun.Commun.GetIndex(GVActions, (int)Session["ActionCurrentIndex"]);
            if (CurrentViewList.Count > intCurrentIndex)
            {
                objAction = CurrentViewList[intCurrentIndex];
                if (!String.IsNullOrEmpty(FormCode))
                {
                    BLL.ProjectManager.FormHeadersDelete("FormCode", objAction.ProjectCode, objAction.FormCode);
                }
                BLL.ProjectManager.FollowUpDelete("ActionCode", objAction.ProjectCode, objAction.ActionCode,"", "00");
                BLL.ProjectManager.ActionsDelete("ActionCode", objAction);
                BLL.ProjectManager.FollowUpsManagment("OneActionForAllPateint", objAction.ProjectCode, objAction.ActionCode, "");
                // changing of behavior index.
                if ((int)Session["ActionCurrentIndex"] > 0) { Session["ActionCurrentIndex"] = (int)Session["ActionCurrentIndex"] - 1; }
                // Reload, restore the filter boxes, then filter: the same sequence Page_Load uses,
                // so the view reflects the deletion with the user's filter still applied.
                InitializeSessionList();
                PositionFilterGridViewActions();
                FilterGridViewActions();
            }
        }

        /// <summary>
        /// Routes row selection through InitializeSession so the session keys follow the clicked
        /// row.
        /// </summary>
        protected void GVActions_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// The edit action runs only for a click inside the image's top-left 15 by 15 pixels. The
        /// row is selected first, so ActionCode in the popup URL belongs to the clicked row.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton cmd = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && cmd != null)
            {
                InitializeSession(Convert.ToInt32(cmd.CommandArgument));
                // Cutting for script block
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ActionsEdit.aspx?ProjectCode=" + ProjectCode +
                    "&ActionCode=" + ActionCode + "\"," +
                        "'ActionsEdit','left=300,top=150,width=325,height=475,toolbar=0,status=0,directories=0," +
                        "menubar=0,location=0,scrollbars=0,resizable=1');"));
            }
        }

        /// <summary>
        /// Same click-area rule and row selection as Row_Editing, followed by the same dependency
        /// and timing-mode checks as the menu's Delete command.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton cmd = (Anthem.ImageButton)sender;
            
            if (e.X < 15 && e.Y < 15 && cmd != null)
            {
                InitializeSession(Convert.ToInt32(cmd.CommandArgument));
                Objects.Projects.ActionBelvonia objActionCurrent = new Objects.Projects.ActionBelvonia();
                Objects.Projects.ActionBelvonia objActionNext = new Objects.Projects.ActionBelvonia();

                int intCount = Objects.Commun.Commun.DependencyCount("00", "ACTION", ProjectCode +
                            "-" + FormCode);

                if (intCount == 0)
                {
                    int intIndexnew = Objects.Commun.Commun.GetIndex(GVActions.PageIndex, GVActions.PageSize, (int)Session["ActionCurrentIndex"]);
                    int intNext = CurrentViewList.Count - 1;

                    if (intIndexnew < CurrentViewList.Count && intNext < CurrentViewList.Count)
                    {
                        objActionCurrent = CurrentViewList[intIndexnew];
                        objActionNext = CurrentViewList[intNext];
                        if (objActionCurrent.TimingModeCode == objActionNext.TimingModeCode || System.Convert.ToInt32(objActionCurrent.TimingModeCode) > System.Convert.ToInt32(objActionNext.TimingModeCode))
                        {
                            BLL.Delegate myDelegate = new BLL.Delegate(this.ActionsDelete);
                            BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", ActionLabel), myDelegate);
                        }
                        else
                        {
                            BLL.MessageManager.AlertMsg(Resources.Messages.MsgMustDeleteLaterAction);
                        }
                    }
                }
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
        }

        /// <summary>
        /// Reapplies the filter from the current text boxes.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridViewActions();
        }

        /// <summary>
        /// Steps back one page unless already on page 0; FillPageGrid then selects the first row of
        /// the new page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentPageIndex"] != 0)
            {
                Session["ActionCurrentPageIndex"] = (int)Session["ActionCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Steps forward unless on the last page.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentPageIndex"] != GVActions.PageCount - 1)
            {
                Session["ActionCurrentPageIndex"] = (int)Session["ActionCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["ActionCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        /// <summary>
        /// Moves the selection up one row on the current page; nothing happens on the first row or
        /// with no selection (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVActions.SelectedIndex != 0 && GVActions.SelectedIndex != -1) { InitializeSession(GVActions.SelectedIndex - 1); }
        }

        /// <summary>
        /// Moves the selection down one row. With no rows, Rows.Count - 1 is -1 and equals
        /// SelectedIndex, so nothing happens; with rows but no selection, row 0 gets selected.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVActions.SelectedIndex != GVActions.Rows.Count - 1) { InitializeSession(GVActions.SelectedIndex + 1); }
        }

        /// <summary>
        /// Jumps to the last page unless already there.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ActionCurrentPageIndex"] != GVActions.PageCount - 1)
            {
                Session["ActionCurrentPageIndex"] = GVActions.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Selects the first row of the page stored in Session and refreshes the labels.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);

            if (GVActions.Rows.Count == 0)
            {
                // With an empty grid the page number is shown zero-based; otherwise it is
                // one-based, so PageIndex 2 of 5 pages reads "Page : 3 / 5".
                LblStatus.Text = " Page : " + GVActions.PageIndex.ToString() + " / " + GVActions.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVActions.PageIndex + 1).ToString() + " / " + GVActions.PageCount.ToString();
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Shows the selected item's position, one-based, over the size of the whole filtered view
        /// rather than of the page, plus the page status.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVActions.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVActions, GVActions.SelectedIndex) + 1).ToString()
                                  + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            if (GVActions.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVActions.PageIndex.ToString() + " / " + GVActions.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVActions.PageIndex + 1).ToString() + " / " + GVActions.PageCount.ToString();
            }
        }

        /// <summary>
        /// Matches actions by the session-backed ActionCode; SetNewIndexs uses it to find the
        /// selected action after a filter or sort.
        /// </summary>
        private bool PrdicateKey(Objects.Projects.ActionBelvonia objAction)
        {
            if (objAction.ActionCode == ActionCode)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Converts the selected action's position in the whole view into a page and a row on that
        /// page.
        /// </summary>
        public void SetNewIndexs()
        {
            int intIndex;

            intIndex = CurrentViewList.FindIndex(PrdicateKey);
            if (!(intIndex == -1))
            {
                // With PageSize 10, position 23 gives row 3 on page 2. When the action is not
                // found (-1), both session values keep their previous contents.
                Session["ActionCurrentIndex"] = intIndex % GVActions.PageSize;
                Session["ActionCurrentPageIndex"] = intIndex / GVActions.PageSize;
            }
        }

        /// <summary>
        /// Sorts CurrentViewList in place, through the ActionCollection comparer built from the
        /// saved direction and column; because the list lives in Session, the new order persists
        /// across requests.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new Objects.Projects.ActionCollection(((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).SortDirection,
                                 ((Objects.Projects.ActionBelvonia)Session["ActionFilter"]).SortColumn));

        }
        #endregion
    }
}
