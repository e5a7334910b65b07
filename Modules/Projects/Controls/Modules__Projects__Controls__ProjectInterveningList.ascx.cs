/*
 * Shows the actors of the selected project in a paged, filterable and sortable grid, with an
 * actor-kind radio list, a geographical sector drop-down, a command menu, row and page navigation,
 * and an export. Nearly all state lives in Session: the full list for the project, the filtered
 * and sorted view, the applied filter with its sort settings, and the selected row and page. On
 * the first request Page_Load, and Consommation when a connected web part supplies a new project
 * code, run one chain: fill the sectors, load the list, restore the filter boxes, filter, sort,
 * bind, reselect the stored actor, then localize, check rights and build the menu. Later postbacks
 * re-enter parts of that chain from the filter, sort, pager, radio and drop-down handlers.
 */
namespace Modules.Projects.Controls
{
    using System;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Collections.Generic;
    using System.Web.UI;


    ///<summary>
    /// Class Modules_Projects_Controls_ProjectInterveningList
    ///</summary>
    public class Modules_Projects_Controls_ProjectInterveningList : System.Web.UI.UserControl, Objects.Projects.IPartageVisibility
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
        protected Anthem.RadioButtonList RbtnRole;
        protected Anthem.DropDownList DrpGeographicalSector;
        protected skmMenu.Menu MInterveningProjects;
        protected Anthem.Panel PnlInterveningProject;
        /// <summary>
        /// Each FilterTextBox is followed by its ImgBtnFilter button. The seven boxes match the
        /// grid's seven columns in order, and PrdicateFilter, LstFilter, ListEdition and
        /// InitializeGlobalisation all use that same order, so a column change has to be made in
        /// every one of them.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterActorName;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterRoleLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterTypeLabel;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterFunctionLabel;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterSpecialityLabel;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterPhone;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox TxtFilterAddress;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected Anthem.Panel PnllFilter;
        protected AnthemExtensions.GridView GVProjectIntervening;

        /// <summary>
        /// This attribute gives access to the profile of the current user
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return ((ProfileCommon)(this.Context.Profile)); }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }


        /// <summary>
        /// Holds the filtered and sorted rows that are bound to the grid. When the session entry is
        /// missing, the getter first stores a new empty list and then returns it, so callers never
        /// get null and SortData can sort the returned list in place.
        /// </summary>
        private List<Objects.Projects.ProjectActor> CurrentViewList
        {
            get
            {
                if (Session["ProjectInterveningCurrentViewList"] != null)
                {
                    return ((List<Objects.Projects.ProjectActor>)(Session["ProjectInterveningCurrentViewList"]));
                }
                else
                {
                    Session["ProjectInterveningCurrentViewList"] = new List<Objects.Projects.ProjectActor>();
                    return ((List<Objects.Projects.ProjectActor>)(Session["ProjectInterveningCurrentViewList"]));
                }
            }
            set
            {
                Session["ProjectInterveningCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the code of the selected project
        /// </summary>
        public string ProjectCode
        {
            // Returns an empty string when no project has been chosen yet.
            // MInterveningProjects_MenuItemClick tests for that empty value before it opens any
            // window.
            get
            {
                if (Session["ProjectInterveningSelectedProjectKey"] != null)
                {
                    return Session["ProjectInterveningSelectedProjectKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["ProjectInterveningSelectedProjectKey"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the mode
        /// </summary>
        public string Mode
        {
            get
            {
                if (Session["C_Mode"] != null)
                {
                    return Session["C_Mode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_Mode"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the code of the selected patient
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["C_PatientCode"] != null)
                {
                    return Session["C_PatientCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_PatientCode"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the invervening key
        /// </summary>
        public string InterveningKey
        {
            // Written by InitializeSession from the Actor data key of the selected row.
            // PrdicateKey compares it with each row's Actor, so after a reload, filter or sort the
            // same actor can be selected again.
            get
            {
                if (Session["ProjectInterveningSelectedInterveningKey"] != null)
                {
                    return Session["ProjectInterveningSelectedInterveningKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["ProjectInterveningSelectedInterveningKey"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the invervening role
        /// </summary>
        public string InterveningRole
        {
            // Holds the Role data key of the selected row. The value "6" is the one that
            // InitializeSession treats as having a StructCode key and that InitializeSessionList
            // treats as the medical-structure list.
            get
            {
                if (Session["ProjectInterveningSelectedRoleKey"] != null)
                {
                    return Session["ProjectInterveningSelectedRoleKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["ProjectInterveningSelectedRoleKey"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the sector code
        /// </summary>
        public string SectorCode
        {
            get
            {
                if (Session["C_SectorCode"] != null)
                {
                    return Session["C_SectorCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_SectorCode"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the code of the struct 
        /// </summary>
        public string StructCode
        {
            // InitializeSession sets this only when the selected row's role is "6", and clears it
            // only when no row is selected. Selecting a row with another role leaves the previous
            // value in place.
            get
            {
                if (Session["C_StructCode"] != null)
                {
                    return Session["C_StructCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_StructCode"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the code of the form
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["C_FormCode"] != null)
                {
                    return Session["C_FormCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_FormCode"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the code of the action
        /// </summary>
        public string ActionCode
        {
            get
            {
                if (Session["C_ActionCode"] != null)
                {
                    return Session["C_ActionCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_ActionCode"] = value;
            }
        }

        /// <summary>
        /// This variable containaining the code of the observance
        /// </summary>
        public string FollowupCode
        {
            // InitializeSession resets this to an empty string whenever it changes the selection,
            // whether or not a row ends up selected.
            get
            {
                if (Session["C_FollowupCode"] != null)
                {
                    return Session["C_FollowupCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_FollowupCode"] = value;
            }
        }

        #region "WebPart"

        /// <summary>
        /// This operation creates the partner provider
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageVisibility IPartageVisibility()
        {
            // The control itself is the object that connected consumers receive through the
            // IPartageVisibility interface, so they read its public properties directly.
            return this;
        }

        /// <summary>
        /// Kept in Session with a default of false. InitializeGlobalisation recomputes it, and
        /// FillMenu reads it to decide whether the menu can be used. InitializeGlobalisation must
        /// therefore run before FillMenu.
        /// </summary>
        private bool IsAuthorized
        {
            get
            {
                if (Session["C_IsAuthorized"] != null)
                {
                    return Convert.ToBoolean(Session["C_IsAuthorized"]);
                }
                else
                {
                    return false;
                }
            }
            set
            {
                Session["C_IsAuthorized"] = value;
            }
        }

        /// <summary>
        /// This event manages the variables exchanged through the webpart zones
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageProjectCode c)
        {
            // Reloads only when the supplied code differs from the stored one, so repeated
            // connection calls for the same project keep the current filter, page and selection.
            // The order of the calls matters: the sector drop-down is rebuilt first because
            // InitializeSessionList reads its selected value. After the rebuild that value is the
            // first item, "%", so a project change resets the sector to all. The list must exist
            // before it is filtered, and rights must be known before FillMenu runs.
            if (this.ProjectCode != c.ProjectCode)
            {
                this.ProjectCode = c.ProjectCode;
                FillDrpGeographicalSector();
                InitializeSessionList();
                PositionFilterGridViewIntervenings();
                FilterGridViewIntervenings();
                InitializeGlobalisation();
                FillMenu();
            }
        }
        #endregion

        /// <summary>
        /// This operation initializes the variables of the page on initial load or when page is displayed
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every request, postbacks included, so the seven navigation and export
            // buttons keep the attributes that Commun.AddSurvol adds.
            AddSabierToControls();
            if (!(IsPostBack))
            {
                // The page size comes from the parameter entry looked up by "Code" and "03".
                // Convert.ToInt32 throws when that value is not numeric. Unlike Consommation, the
                // size is set only here, on the first request, and SetNewIndexs depends on it to
                // work out row and page positions.
                GVProjectIntervening.PageSize = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                FillDrpGeographicalSector();
                InitializeSessionList();
                PositionFilterGridViewIntervenings();
                FilterGridViewIntervenings();
                InitializeGlobalisation();
                FillMenu();
            }
        }

        /// <summary>
        /// This operation adds sabier to controls
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(this.ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnPrevPage);
        }

        /// <summary>
        /// This operation iniatializes the globalisation of the node
        /// </summary>
        private void InitializeGlobalisation()
        {
            // Assumes the radio list has at least two items declared in markup: index 0 for other
            // actors and index 1 for the medical unit. InitializeSessionList picks its query from
            // the value of the selected item.
            this.RbtnRole.Items[0].Text = Resources.Projects.LblOtherActors;
            this.RbtnRole.Items[1].Text = Resources.Projects.LblMedicalUnit;

            this.ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            this.ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            this.ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            this.ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            this.ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            this.ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // Column indexes 0 to 6 follow the actor, role, type, function, speciality, phone and
            // address order. LstFilter reuses these header texts as the labels of the export
            // filters.
            this.GVProjectIntervening.Columns[0].HeaderText = Resources.Projects.LblActor;
            this.GVProjectIntervening.Columns[1].HeaderText = Resources.Projects.LblRole;
            this.GVProjectIntervening.Columns[2].HeaderText = Resources.Commun.LblType;
            this.GVProjectIntervening.Columns[3].HeaderText = Resources.Commun.LblFunction;
            this.GVProjectIntervening.Columns[4].HeaderText = Resources.Commun.LblSpeciality;
            this.GVProjectIntervening.Columns[5].HeaderText = Resources.Commun.LblPhone;
            this.GVProjectIntervening.Columns[6].HeaderText = Resources.Commun.LblAddress;

            this.ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;

            // Reset to false before the check, so a right that has been withdrawn takes effect on
            // the next call. Any single entry with the code "UPDATE" is enough to grant editing,
            // whatever the other entries are.
            IsAuthorized = false;
            List<Objects.Users.TreatmentAuthorization> lstTreatment = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.PRJINTERVENINGTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization objTreatment in lstTreatment)
            {
                if (objTreatment.AuthorizationCode == "UPDATE")
                {
                    IsAuthorized = true;
                }
            }
            GVProjectIntervening.DataBind();
        }

        /// <summary>
        /// This operation fills the menu with apropriate filters 
        /// </summary>
        private void FillMenu()
        {
            // Clearing first stops each call from adding another top-level item. FillMenu runs
            // both on the first load and on every project change.
            this.MInterveningProjects.Items.Clear();
            skmMenu.MenuItem objItem;

            Objects.Commun.Commun.SetStyleMnuCmd(this.MInterveningProjects);
            // A single top-level item that shows only the drop-down arrow image under the site
            // path held in Session["SitePath"]. The two sub-item command names, "Intervening" and
            // "EDUCORBYSECTOR", must match the cases in MInterveningProjects_MenuItemClick.
            objItem = Objects.Commun.Commun.AddMenuItem("", "",
                "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif");
            MInterveningProjects.Items.Add(objItem);

            objItem.SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuProjectActor, "Intervening"));
            objItem.SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEducatorCordinator, "EDUCORBYSECTOR"));
            // The top item is enabled only when both checks pass: Commun.IsUpdatedProject for the
            // current project and IsAuthorized. For example, an authorized user on a project for
            // which IsUpdatedProject returns false gets a disabled menu.
            if (Objects.Commun.Commun.IsUpdatedProject(ProjectCode))
            {
                if (IsAuthorized)
                {
                    this.MInterveningProjects.Items[0].Enabled = true;
                }
                else
                {
                    this.MInterveningProjects.Items[0].Enabled = false;
                }
            }
            else
            {
                this.MInterveningProjects.Items[0].Enabled = false;
            }
            // Tells Anthem to send the panel back to the browser, so the rebuilt menu appears
            // after a callback.
            this.PnlInterveningProject.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// This operation makes the filter
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            // Every one of the seven filter buttons can route here, because
            // FilterGridViewIntervenings reads all the boxes at once, not only the box next to the
            // clicked button.
            this.FilterGridViewIntervenings();
        }

        /// <summary>
        /// This operation binds the CurrentViewList to its grid view
        /// </summary>
        private void BindData()
        {
            // Binds the grid to the session view list and marks it for Anthem to re-render. This
            // is the single place that sets the grid's data source, so every rebind goes through
            // it.
            GVProjectIntervening.DataSource = CurrentViewList;
            GVProjectIntervening.DataBind();
            this.GVProjectIntervening.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// This operation fills the grid view
        /// </summary>
        private void FillGridViewProjectIntervenings()
        {
            // The order is needed: the grid must be bound before SetNewIndexs and
            // InitializeSession, because they use its PageSize, PageCount and rows. SetNewIndexs
            // may change the stored row and page, which InitializeSession then applies. The cast
            // assumes Session["ProjectInterveningCurrentIndex"] already holds an int, because
            // SetNewIndexs writes it only when the stored actor is found.
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ProjectInterveningCurrentIndex"]);
            FillLblCurrentItem();
        }

        /// <summary>
        /// This event enables row highlight on mouse event
        /// </summary>
        protected void GVProjectIntervening_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Handles every data row as it is bound, adding tooltips, row attributes for the
            // current theme, and image arguments through the shared Commun helpers.
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuDelete, Resources.Commun.MnuEdit);
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        #region "Filter"

        private void PositionFilterGridViewIntervenings()
        {
            // Casts Session["ProjectInterveningFilter"] with no null check, so that entry must
            // already hold a ProjectActor before this control first loads. While Flag is false the
            // boxes are emptied. After any filtering Flag is true, and the boxes show the last
            // applied values again, which also overwrites text that was typed but not yet applied.
            if (((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).Flag)
            {
                TxtFilterActorName.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).ActorName;
                TxtFilterRoleLabel.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).RoleLabel;
                TxtFilterTypeLabel.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).ActorTypeLabel;
                TxtFilterFunctionLabel.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).FunctionLabel;
                TxtFilterSpecialityLabel.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SpecialityLabel;
                TxtFilterPhone.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).Phone;
                TxtFilterAddress.Text = ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).Address;
            }
            else
            {
                TxtFilterActorName.Text = "";
                TxtFilterRoleLabel.Text = "";
                TxtFilterTypeLabel.Text = "";
                TxtFilterFunctionLabel.Text = "";
                TxtFilterSpecialityLabel.Text = "";
                TxtFilterPhone.Text = "";
                TxtFilterAddress.Text = "";
            }
        }

        /// <summary>
        /// Saves the current box texts into the session filter object and sets Flag, so
        /// PositionFilterGridViewIntervenings restores them later. It then rebuilds the view from
        /// the full list in Session["ProjectInterveningList"], re-sorts it with the stored sort
        /// settings, and rebinds while keeping the selected actor where possible.
        /// </summary>
        private void FilterGridViewIntervenings()
        {
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).Flag = true;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).ActorName = TxtFilterActorName.Text;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).ActorTypeLabel = TxtFilterTypeLabel.Text;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).FunctionLabel = TxtFilterFunctionLabel.Text;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).RoleLabel = TxtFilterRoleLabel.Text;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SpecialityLabel = TxtFilterSpecialityLabel.Text;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).Phone = TxtFilterPhone.Text;
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).Address = TxtFilterAddress.Text;

            CurrentViewList = ((List<Objects.Projects.ProjectActor>)Session["ProjectInterveningList"]).
                FindAll(PrdicateFilter);
            SortData();
            FillGridViewProjectIntervenings();
        }

        /// <summary>
        /// Keeps a row only when Commun.IsEquals returns false for all seven box and field pairs.
        /// The first pair for which it returns true excludes the row and skips the remaining
        /// checks.
        /// </summary>
        private bool PrdicateFilter(Objects.Projects.ProjectActor objProjectIntervening)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterActorName, objProjectIntervening.ActorName))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterRoleLabel, objProjectIntervening.RoleLabel))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterTypeLabel, objProjectIntervening.ActorTypeLabel))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterFunctionLabel, objProjectIntervening.FunctionLabel))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterSpecialityLabel, objProjectIntervening.SpecialityLabel))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterPhone, objProjectIntervening.Phone))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterAddress, objProjectIntervening.Address))
            {
                return false;
            }
            return true;
        }
        #endregion

        #region "Save and reset" 
        protected void GVProjectIntervening_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The stored direction flips on every sort click, even when the clicked column differs
            // from the previous one. Ascending becomes Descending, and any other value, including
            // an empty or unset one, becomes Ascending. The new column is stored after that.
            if (((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SortDirection ==
                SortDirection.Ascending.ToString())
            {
                ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SortDirection =
                    SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SortDirection =
                    SortDirection.Ascending.ToString();
            }
            ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SortColumn = e.SortExpression;
            // Sorts, rebinds, then looks up the stored actor's new position so the selection
            // follows the same actor to its new row and page.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ProjectInterveningCurrentIndex"]);
        }

        protected void GVActions_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Selecting a row through the grid selects it and refreshes the session keys for the
            // new row's actor and role.
            InitializeSession(e.NewSelectedIndex);
        }
        #endregion

        #region "Edition"


        /// <summary>
        /// This operation makes the export
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            // The export uses the filtered and sorted view, not only the visible page, together
            // with the current box texts as the filter captions.
            List<Objects.Editions.EditionData> lstEdition = ListEdition(CurrentViewList);
            List<Objects.Editions.EditionFilter> lstFilter = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), lstEdition, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            // Stores the grid control itself in Session under "GridView", alongside the data
            // prepared by InitDataExport.
            Session["GridView"] = GVProjectIntervening;
            // The export option window opens only when there is at least one row. An empty view
            // shows the no-data message.
            if (lstEdition.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(
                    "gobjWin=window.open" +
                    "('/" + 
                    System.Web.HttpContext.Current.Session["SitePath"].ToString() + 
                    "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');" 
                    );
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        private string GetFileName()
        {
            // Clears the user's temporary files first, since this runs while the export is being
            // prepared.
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            // Keeps the part of the page title that starts two characters after its last colon,
            // which skips a ": " separator. For the title "Projects : Actors" the file name is the
            // user name + "_Actors". A title with no colon gives LastIndexOf -1, so the start
            // index is 1 and only the first character is dropped.
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }
        private string GetPath()
        {
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/ProjectInterveningList.rpt");
        }
        private string GetTitle()
        {
            // The report title is the label stored for the treatment code followed by "01", then "
            // : " and the current project code.
            string keyCode = Objects.Commun.Commun.PRJINTERVENINGTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", keyCode,"SIMEDITION", Profile.Culture) + " : " + ProjectCode;
        }

        private List<Objects.Editions.EditionFilter> LstFilter()
        {
            List<Objects.Editions.EditionFilter> lstEditionFilter = new List<Objects.Editions.EditionFilter>();
            // One entry per grid column, in column order, pairing each header with the text in its
            // filter box. This is the current box text, which may differ from the last applied
            // filter if it has been edited since.
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[0].HeaderText, TxtFilterActorName.Text));
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[1].HeaderText, TxtFilterRoleLabel.Text));
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[2].HeaderText, TxtFilterTypeLabel.Text));
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[3].HeaderText, TxtFilterFunctionLabel.Text));
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[4].HeaderText, TxtFilterSpecialityLabel.Text));
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[5].HeaderText, TxtFilterPhone.Text));
            lstEditionFilter.Add(new Objects.Editions.EditionFilter(this.GVProjectIntervening.Columns[6].HeaderText, TxtFilterAddress.Text));
            return lstEditionFilter;
        }
        private List<Objects.Editions.EditionData> ListEdition(List<Objects.Projects.ProjectActor> lstData)
        {
            List<Objects.Editions.EditionData> lstEdition = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData objEdition;
            foreach (Objects.Projects.ProjectActor objData in lstData)
            {
                objEdition = new Objects.Editions.EditionData();
                // DataField1 to DataField7 follow the grid's column order. DataField10 carries the
                // user's theme on every row.
                objEdition.DataField1 = objData.ActorName;
                objEdition.DataField2 = objData.RoleLabel;
                objEdition.DataField3 = objData.ActorTypeLabel;
                objEdition.DataField4 = objData.FunctionLabel;
                objEdition.DataField5 = objData.SpecialityLabel;
                objEdition.DataField6 = objData.Phone;
                objEdition.DataField7 = objData.Address;
                objEdition.DataField10 = Profile.Theme;
                lstEdition.Add(objEdition);
            }
            return lstEdition;
        }
        #endregion

        #region "Sessions"

        private void InitializeSession(int value)
        {

            // Values past the last row fall back to the first row. For example, with 10 rows on
            // the page an index of 10 becomes 0. The count comes from the previous binding,
            // because the grid is rebound only further down.
            if (value >= GVProjectIntervening.Rows.Count)
            {
                value = 0;
            }
            GVProjectIntervening.SelectedIndex = value;
            Session["ProjectInterveningCurrentIndex"] = value;
            // A stored page index is applied only while it is below PageCount. Otherwise the
            // stored value is replaced by the grid's own PageIndex. For example, a stored page 4
            // with only 3 pages keeps the grid on its current page, and that page is written back
            // to the session.
            if ((int)Session["ProjectInterveningCurrentPageIndex"] < GVProjectIntervening.PageCount)
            {
                GVProjectIntervening.PageIndex = (int)Session["ProjectInterveningCurrentPageIndex"];
            }
            else
            {
                Session["ProjectInterveningCurrentPageIndex"] = GVProjectIntervening.PageIndex;
            }
            BindData();

            // After the rebind, SelectedDataKey is null when no row is selected, for example on an
            // empty page. In that case every selection key is cleared, so dependent views do not
            // keep pointing at an actor that is no longer shown.
            if (GVProjectIntervening.SelectedDataKey != null)
            {
                InterveningKey = GVProjectIntervening.SelectedDataKey["Actor"].ToString();
                InterveningRole = GVProjectIntervening.SelectedDataKey["Role"].ToString();
                if (InterveningRole == "6")
                {
                    StructCode = GVProjectIntervening.SelectedDataKey["StructCode"].ToString();
                }
                FollowupCode = "";
            }
            else
            {
                InterveningKey = "";
                InterveningRole = "";
                StructCode = "";
                FollowupCode = "";
            }
            FillLblCurrentItem();
        }

        private void InitializeSessionList()
        {
            // Value "6" loads the list of distinct medical structures and any other value loads
            // the other actors, both limited to the project and the selected sector. The sector
            // drop-down's "%" entry stands for all sectors. This replaces only the full list;
            // FilterGridViewIntervenings has to run afterwards to rebuild the view.
            if (this.RbtnRole.SelectedValue == "6")
            {
                Session["ProjectInterveningList"] = BLL.ProjectManager.ProjectActorList("DistinctMedicalStruct", ProjectCode, DrpGeographicalSector.SelectedValue, "", Profile.Culture);
            }
            else
            {
                Session["ProjectInterveningList"] = BLL.ProjectManager.ProjectActorList("DistinctNotMedicalStruct", ProjectCode, DrpGeographicalSector.SelectedValue, "", Profile.Culture);
            }
        }

        /// <summary>
        /// This operation gets the labels of the parameters of the filter
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        /// <summary>
        /// This operation gets the labels of the parameters of the filter for the PDF
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        #endregion

        /// <summary>
        /// This operation opens the window matching the selected menu command
        /// </summary>
        protected void MInterveningProjects_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // Each command opens its window only when a project is selected. The popup script is
            // written straight into the response, and command names other than the two handled are
            // ignored.
            switch (e.CommandName)
            {
                case "Intervening":
                    if (!(string.IsNullOrEmpty(this.ProjectCode)))
                    {
                        this.Response.Write("<body><script>gobjWin=window.open(\"" +
                            "/" + Session["SitePath"].ToString() + 
                            "/Modules/Projects/WebUI/ProjectActors.aspx?ProjectCode=" + 
                            this.ProjectCode + 
                            "\",'ProjectActors','left=300,top=200,width=480,height=440,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    break;
                case "EDUCORBYSECTOR":
                    if (!(string.IsNullOrEmpty(this.ProjectCode)))
                    {
                        this.Response.Write("<body><script>gobjWin=window.open(\"" +
                            "/" + Session["SitePath"].ToString() + 
                            "/Modules/Projects/WebUI/EducatorCordinatorBySectors.aspx?ProjectCode=" +
                            this.ProjectCode + 
                            "\",'EducatorsCordinatorsBySectors','left=300,top=200,width=480,height=405,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    break;
            }
        }

        #region "GridView pager"

        /// <summary>
        /// This operation goes to the previous page
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Does nothing when already on the first page. Otherwise it steps the stored page
            // index back by one and lets FillPageGrid apply it.
            if ((int)Session["ProjectInterveningCurrentPageIndex"] != 0)
            {
                Session["ProjectInterveningCurrentPageIndex"] = (int)Session["ProjectInterveningCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        /// <summary>
        /// This operation goes to the next page
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // When the grid has no pages, PageCount - 1 is -1, so the increment runs.
            // InitializeSession then finds the new index not below PageCount and falls back to the
            // grid's own PageIndex.
            if ((int)Session["ProjectInterveningCurrentPageIndex"] != GVProjectIntervening.PageCount - 1)
            {
                Session["ProjectInterveningCurrentPageIndex"] = (int)Session["ProjectInterveningCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// This operation goes to the first page
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Always jumps to page 0, even when it is already the current page, which moves the
            // selection back to that page's first row.
            Session["ProjectInterveningCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// This operation goes to the previous item
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Skips the move when the first row is selected or no row is selected (-1). For
            // example, with row 3 selected, row 2 becomes selected. The move never crosses to the
            // previous page.
            if (GVProjectIntervening.SelectedIndex != 0 && GVProjectIntervening.SelectedIndex != -1)
            {
                InitializeSession(GVProjectIntervening.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// This operation goes to the next item
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // With the last row selected nothing happens. With no selection (-1) on a page that
            // has rows, the test passes and row 0 is selected. On an empty page, -1 equals
            // Rows.Count - 1, so nothing happens.
            if (GVProjectIntervening.SelectedIndex != GVProjectIntervening.Rows.Count - 1)
            {
                InitializeSession(GVProjectIntervening.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// This operation goes to the last page
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Moves only when not already on the last page. For example, with 5 pages the stored
            // index becomes 4.
            if ((int)Session["ProjectInterveningCurrentPageIndex"] != GVProjectIntervening.PageCount - 1)
            {
                Session["ProjectInterveningCurrentPageIndex"] = GVProjectIntervening.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// This operation selects the current page number and display it 
        /// </summary>
        private void FillPageGrid()
        {
            // Selects the first row of the page held in the session, which InitializeSession
            // applies to the grid before rebinding.
            InitializeSession(0);
            if (GVProjectIntervening.Rows.Count == 0)
            {
                // An empty grid shows the raw zero-based PageIndex, for example "Page : 0 / 0".
                // Otherwise the page number is shown from 1, so page index 1 of 3 reads "Page : 2
                // / 3".
                LblStatus.Text = " Page : " + GVProjectIntervening.PageIndex.ToString() + " / " + GVProjectIntervening.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProjectIntervening.PageIndex + 1).ToString() + " / " + GVProjectIntervening.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        #endregion
        #region "RadioButton/Drp"

        /// <summary>
        /// This operation update intervening list and filter it
        /// </summary>
        protected void RbtnRole_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Reloads the full list for the newly chosen actor kind, then applies the stored
            // filter again. The filter boxes are restored first, so unapplied typing is replaced
            // by the stored values before filtering.
            InitializeSessionList();
            PositionFilterGridViewIntervenings();
            FilterGridViewIntervenings();
        }

        protected void DrpGeographicalSector_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Same sequence as the role change. InitializeSessionList reads the new sector value,
            // with "%" meaning all sectors.
            InitializeSessionList();
            PositionFilterGridViewIntervenings();
            FilterGridViewIntervenings();
        }


        private void FillDrpGeographicalSector()
        {
            // A temporary drop-down is used only to bind and sort the distinct sector codes of the
            // project. Its sorted items decide the order of the real list.
            Anthem.DropDownList objDrp = new Anthem.DropDownList();
            List<Objects.Projects.PatientResponsibilitie> lstPatientResponsibilitie;
            lstPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieList("DistinctSector", ProjectCode, "", "", "", "", "", Profile.Culture);
            objDrp.DataSource = lstPatientResponsibilitie;
            objDrp.DataTextField = "GeographicalSectorLabel";
            objDrp.DataValueField = "GeographicalSectorCode";
            objDrp.DataBind();
            Objects.Commun.Commun.SortDrp(objDrp, true);
            objDrp.UpdateAfterCallBack = true;

            // The real list always starts with the "all" item, whose value is "%". After the clear
            // this first item becomes the selection, so a rebuild resets the sector filter to all.
            DrpGeographicalSector.Items.Clear();
            DrpGeographicalSector.Items.Add(new ListItem(Resources.Commun.FilterAll, "%"));
            foreach (ListItem objItem in objDrp.Items)
            {
                // Each entry's text is the label that GeographicalSectorGet returns for the sector
                // code, not the label bound to the temporary list. This means one lookup call per
                // sector.
                DrpGeographicalSector.Items.Add(new ListItem(BLL.ProjectManager.GeographicalSectorGet("SectorCode",objItem.Value,"","",Profile.Culture).Label, objItem.Value));
            }

        }
        #endregion
        #region "Fill lbl"
        /// <summary>
        /// This operation fills the lblCurrentItem
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVProjectIntervening.Rows.Count > 0)
            {
                // The current position is Commun.GetIndex for the selected row plus one, out of
                // the total number of rows in the filtered view, not only those on the page. An
                // empty page shows "0 / 0".
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVProjectIntervening, GVProjectIntervening.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            // Uses the same page-label rule as FillPageGrid: zero-based when the grid has no rows,
            // one-based otherwise.
            if (GVProjectIntervening.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVProjectIntervening.PageIndex.ToString() + " / " + GVProjectIntervening.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProjectIntervening.PageIndex + 1).ToString() + " / " + GVProjectIntervening.PageCount.ToString();
            }
        }

        #endregion

        #region "Search"

        private bool PrdicateKey(Objects.Projects.ProjectActor obj)
        {
            // Matches a row only when project code, role and actor key all equal the stored
            // selection. The same actor under another role or project is not matched.
            if (obj.ProjectCode == ProjectCode && obj.Role == InterveningRole && obj.Actor == InterveningKey)
            {
                return true;
            }
            return false;
        }


        private void SetNewIndexs()
        {
            int newIndex;
            // FindIndex returns the first match in the whole view list, counted across all pages.
            newIndex = CurrentViewList.FindIndex(PrdicateKey);
            if (newIndex != -1)
            {
                // Splits the list position into a row within the page and a page number. For
                // example, with a page size of 10, position 23 gives row 3 on page 2. When the
                // actor is not found, both session values are left as they were.
                Session["ProjectInterveningCurrentIndex"] = newIndex % GVProjectIntervening.PageSize;
                Session["ProjectInterveningCurrentPageIndex"] = newIndex / GVProjectIntervening.PageSize;
            }
        }
        #endregion
        #region "Tri"
        private void SortData()
        {
            // Sorts the session-held view list in place, using a ProjectActorCollection comparer
            // built from the stored direction and column. Callers must rebind afterwards for the
            // new order to show.
            CurrentViewList.Sort(new Objects.Projects.ProjectActorCollection(((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SortDirection, 
                ((Objects.Projects.ProjectActor)Session["ProjectInterveningFilter"]).SortColumn));
        }
        #endregion
    }
}
