/*
 * Shows the session's projects in a paged, filterable and sortable grid. It keeps the selected
 * project's code, product code and status in session state, so connected controls can read them
 * through IPartageProject. On first load the full list is fetched into Session["ProjectList"],
 * narrowed by nine filter boxes into CurrentViewList, sorted by a comparer built from the settings
 * stored in Session["ProjectFilter"], and bound to GVProjects. Paging, row selection and sorting
 * all go through InitializeSession, which binds the current page, clamps the selected row and
 * copies that row's data keys into session properties. Menu and row-button handlers then edit,
 * delete, close or open the selected project through ProjectManager, depending on the user's
 * authorizations, and export hands the filtered list to Edition.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;

using BLL;
using Objects.Commun;
using Objects.Editions;
using Objects.Users;
using Objects.Projects;
using skmMenu;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProjectList : System.Web.UI.UserControl, IPartageProject
    {
        /// <summary>
        /// Gets profile
        /// </summary>
        /// <value></value>
        protected new ProfileCommon Profile
        {
            // Hides the base Profile with a typed cast, so Culture, Theme and ProfileCode can be
            // read directly; the cast throws if the context profile is not a ProfileCommon.
            get { return (ProfileCommon)this.Context.Profile; }
        }

        /// <summary>
        /// Gets the instance of the global.asax
        /// </summary>
        /// <value>The instance of the global.asax.</value>
        protected new ASP.global_asax ApplicationInstance
        {
            // Hides the base member with a cast of the context's application instance to the
            // generated global.asax type.
            get { return (ASP.global_asax)(this.Context.ApplicationInstance); }
        }

        /// <summary>
        /// Gets or sets le list pour le productList
        /// </summary>
        /// <value>Le list.</value>
        public List<Project> CurrentViewList
        {
            get
            {
                // Creates and stores an empty list on first read, so callers never receive null.
                // FilterGVProjects replaces the whole stored list with a new filtered one, and
                // SortData sorts the stored list in place.
                return (Session["ProjectCurrentViewList"] != null)
                    ? (List<Project>)Session["ProjectCurrentViewList"]
                    : (List<Project>)(Session["ProjectCurrentViewList"] = new List<Project>());
            }
            set { Session["ProjectCurrentViewList"] = value; }
        }

        /// <summary>
        /// Gets or sets le status code
        /// </summary>
        /// <value>Le status code.</value>
        public string StatusCode
        {
            // Returns an empty string when nothing is stored. FillMenu and Row_Closing compare it
            // with "1" and "0", so an empty value offers neither action. ClosedProjects writes "0"
            // and OpenProjects writes "1".
            get { return Session["P_StatusCode"] != null ? Session["P_StatusCode"].ToString() : ""; }
            set { Session["P_StatusCode"] = value; }
        }

        /// <summary>
        /// Une comfirmation avant de modifier un produit
        /// false if not confirm operation
        /// </summary>
        public bool IsAuthorized
        {
            // Reads true only when a boxed true is stored; a missing entry reads false.
            // InitializeGlobalisation resets it and raises it again for an UPDATE authorization,
            // and FillMenu reads it to decide whether to add any sub-items.
            get { return (Session["P_IsAuthorized"] != null && (bool)Session["P_IsAuthorized"]) ? true : false; }
            set { Session["P_IsAuthorized"] = value; }
        }

        /// <summary>
        /// Product code incrementé par forward et backward setsession systéme
        /// </summary>
        /// <value>The statut.</value>
        [WebBrowsable(false), Personalizable(false)]
        public string ProjectCode
        {
            // Holds the selected row's ProjectCode data key, written by InitializeSession.
            // PrdicateKey matches against it, so the selection follows the same project after
            // filtering or sorting. It is empty when no row is selected.
            get { return Session["ProjectSelectedKey"] != null ? Session["ProjectSelectedKey"].ToString() : ""; }
            set { Session["ProjectSelectedKey"] = value; }
        }

        /// <summary>
        /// Le Product code par commun
        /// </summary>
        /// <value>Le product code.</value>
        [WebBrowsable(false), Personalizable(false)]
        public string ProductCode
        {
            // Copied from the selected row's ProductCode data key in InitializeSession and cleared
            // to an empty string when no row is selected.
            get { return Session["P_ProductCode"] != null ? Session["P_ProductCode"].ToString() : ""; }
            set { Session["P_ProductCode"] = value; }
        }

        #region Code de partage inter-contrôles

        /// <summary>
        /// Fourni le code du projet en cour pour les autre contrôle
        /// protéger le code du projet et le partager avec les autre controls
        /// </summary>
        /// <returns></returns>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageProject IPartageProject()
        {
            // Web Parts connection provider point named FournisseurConsommateur. It returns the
            // control itself, so a connected consumer works on this same instance through the
            // interface.
            return this;
        }

        #endregion  

        /// <summary>
        /// Fill control
        /// </summary>
        /// <param name="sender">The source of the event</param>
        /// <param name="e">The <see cref="EventArgs"/> instance containing the event data</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Hover behaviour is attached on every request, postbacks included, while everything
            // below runs only on the first load.
            AddSabierToControls();
            if (!IsPostBack)
            {
                // Must run before FilterGVProjects, which uses Session["ProjectList"] as its
                // source list.
                InitializeSessionList();

                // Prepares the date filter box through a shared helper before
                // PositionFilterGVProjects fills it from the stored filter.
                Commun.TextBoxFilterDate(TxtFilterCreatedDate);

                // Page size comes from a stored parameter. It must be set before filtering,
                // because SetNewIndexs divides by PageSize to turn a list position into a page and
                // a row.
                GVProjects.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);

                // Restores the filter boxes from Session["ProjectFilter"], so the filter applied
                // next is the one last used; this assumes a Project is already stored under that
                // key.
                PositionFilterGVProjects();

                // Filters, sorts, binds and selects. It also sets Flag on the stored filter, so
                // later first loads restore these values.
                FilterGVProjects();

                // Sets the headers and, through the authorization lookup, IsAuthorized; it has to
                // run before FillMenu, which reads IsAuthorized.
                InitializeGlobalisation();

                // Built last so the menu reflects both IsAuthorized and the StatusCode of the row
                // just selected.
                FillMenu();
            }
        }
        /// <summary>
        /// Add Sabier to Controls
        /// </summary>        
        private void AddSabierToControls()
        {
            // images
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
            // Filter buttons 0 to 7 get the same shared hover helper as the navigation and export
            // buttons above.
            Commun.AddSurvol(ImgBtnFilter0);
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);
            Commun.AddSurvol(ImgBtnFilter6);
            Commun.AddSurvol(ImgBtnFilter7);

        }
        /// <summary>
        /// Initialize Globalisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            // Column indexes are positional: 3 to 11 must keep the order of the markup columns.
            // LstProjectsFilter reads these header texts back by the same indexes, so the export
            // filter labels follow the translated headers.
            GVProjects.Columns[3].HeaderText = Resources.Projects.LblCode;
            GVProjects.Columns[4].HeaderText = Resources.Commun.LblAt;
            GVProjects.Columns[5].HeaderText = Resources.Projects.LblStatus;
            GVProjects.Columns[6].HeaderText = Resources.Projects.LblProjectManager;
            GVProjects.Columns[7].HeaderText = Resources.Projects.LblTimingFrequency;
            GVProjects.Columns[8].HeaderText = Resources.Projects.LblProjectLabel;
            GVProjects.Columns[9].HeaderText = Resources.Projects.LblProduct;
            GVProjects.Columns[10].HeaderText = Resources.Projects.LblUnitCapacity;
            GVProjects.Columns[11].HeaderText = Resources.Projects.LblProportioningType;

            // Every filter button gets the same translated tooltip.
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // Columns 0 to 2 start hidden. Only 0 and 2 are shown for an authorized user, so
            // column 1 stays hidden here.
            GVProjects.Columns[0].Visible = false;
            GVProjects.Columns[1].Visible = false;
            GVProjects.Columns[2].Visible = false;

            // Reset before the lookup so a true value from an earlier load does not survive when
            // the user no longer holds UPDATE.
            IsAuthorized = false;

            // Fetches the user's authorizations for the project treatment in the profile's
            // culture; the call's result replaces the empty list.
            List<TreatmentAuthorization> lstSecurity = new List<TreatmentAuthorization>();
            lstSecurity = UserManager.TreatmentAuthorizationList("UserTreat",
                                                        this.Page.User.Identity.Name,
                                                        Commun.PROJECTTREAT,
                                                        Profile.Culture);

            // Any single UPDATE entry is enough; duplicates only repeat the same assignments. An
            // empty list leaves the columns hidden and IsAuthorized false.
            foreach (TreatmentAuthorization objAuthorization in lstSecurity)
            {
                // The authorization code is compared exactly, case included.
                if (objAuthorization.AuthorizationCode == "UPDATE")
                {
                    GVProjects.Columns[0].Visible = true;
                    GVProjects.Columns[2].Visible = true;
                    IsAuthorized = true;
                }
            }
            // Binds again so the new column visibility and headers are rendered.
            GVProjects.DataBind();
        }

        /// <summary>
        /// Binds the gv projects.
        /// </summary>
        public void BindData()
        {
            {
                // Always binds the whole session view list; GridView paging then shows the rows of
                // the current PageIndex. UpdateAfterCallBack makes Anthem re-render the grid when
                // the request is a callback.
                GVProjects.DataSource = CurrentViewList;
                GVProjects.DataBind();
                GVProjects.UpdateAfterCallBack = true;
            }
        }

        /// <summary>
        /// Fills the product grid.
        /// </summary>
        public void FillGVProjects()
        {
            // Binds first so PageCount reflects the new list. SetNewIndexs then finds the
            // previously selected project, and InitializeSession applies that page and row.
            BindData();

            SetNewIndexs();

            // The cast needs an int already stored under ProjectCurrentIndex. SetNewIndexs writes
            // it only when the selected project is still in the list; otherwise the previous value
            // is reused and clamped by InitializeSession.
            InitializeSession((int)Session["ProjectCurrentIndex"]);

            FillLblCurrentItem();
        }

        /// <summary>
        /// Fills the menu.
        /// </summary>
        private void FillMenu()
        {
            // Clearing first stops repeated calls, such as one after each selection change, from
            // stacking duplicate root items.
            MProjects.Items.Clear();

            Commun.SetStyleMnuCmdLeft(MProjects);
            // A single root item shows only a drop-down image, and every command is a sub-item of
            // Items[0].
            MProjects.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            if (IsAuthorized)
            {
                MProjects.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
                MProjects.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
                // Offers Closed when the selected project's status is "1" and Open when it is "0".
                // With no selection StatusCode is empty, so only New and Edit are added.
                if (StatusCode == "1")
                {
                    MProjects.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEnClosed, "Closed"));
                }
                else if (StatusCode == "0")
                {
                    MProjects.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuOpen, "Open"));
                }
            }
            // Anthem re-renders the menu panel on callbacks, so the rebuilt items appear.
            PnlMenu.UpdateAfterCallBack = true;


        }
        #region Init Data GridView

        /// <summary>
        /// Handles the RowDataBound event of the GVProjects control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewRowEventArgs"/> instance containing the event data.</param>
        protected void GVProjects_RowDataBound(Object sender, GridViewRowEventArgs e)
        {
            // Runs for every row, header and footer included. The shared helpers set tooltips for
            // columns 0 and 1, row attributes tied to this control and theme, and the image
            // arguments.
            Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);

            //Add Images
            Commun.AddImagesArguments(e);

            // Header and footer rows carry no DataItem, so only data rows get a status icon.
            if (e.Row.DataItem != null)
            {
                // FindControl returns null when the row has no ImgBtnClosed, and both branches
                // check for that.
                Anthem.ImageButton ImgClosed = (Anthem.ImageButton)e.Row.FindControl("ImgBtnClosed");
                Project objProject = (Project)(e.Row.DataItem);
                // The icon path is built from the site path, theme and culture. Status "1" gets
                // the closed image and "0" the opened image, each with a matching tooltip on
                // column 2; any other status leaves the button unchanged.
                if (objProject.StatusCode == "1" && ImgClosed != null)
                {
                    ImgClosed.ImageUrl = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/"
                        + Profile.Theme
                        + "_"
                        + Profile.Culture
                        + "/Images/ImgCommun/img_mn_closed.gif";
                    Commun.AddToolTipToRow(e, 2, 0, Resources.Commun.MnuEnClosed, "");
                }
                else if (objProject.StatusCode == "0" && ImgClosed != null)
                {
                    ImgClosed.ImageUrl = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/"
                        + Profile.Theme
                        + "_"
                        + Profile.Culture
                        + "/Images/ImgCommun/img_mn_opened.gif";
                    Commun.AddToolTipToRow(e, 2, 0, Resources.Commun.MnuOpen, "");
                }
            }
        }
        #endregion
        #region Navigator Event

        /// <summary>
        /// Handles the Click event of the ImgBtnPrevPage control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnPrevPage_Click(Object sender, ImageClickEventArgs e)
        {
            // Moves one page back unless already on page 0; FillPageGrid then selects the first
            // row of the new page.
            if ((int)Session["ProjectCurrentPageIndex"] != 0)
            {
                Session["ProjectCurrentPageIndex"] = (int)Session["ProjectCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnNextPage control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnNextPage_Click(Object sender, ImageClickEventArgs e)
        {
            // Compares with the last page index, so with PageCount 5 the move stops at index 4.
            // When PageCount is 0 the limit is -1, so index 0 still advances to 1, and
            // InitializeSession then falls back to the grid's own PageIndex.
            if ((int)Session["ProjectCurrentPageIndex"] != GVProjects.PageCount - 1)
            {
                Session["ProjectCurrentPageIndex"] = (int)Session["ProjectCurrentPageIndex"] + 1;
                FillPageGrid();
            }

        }

        /// <summary>
        /// Handles the Click event of the ImgBtnDebut control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnDebut_Click(Object sender, ImageClickEventArgs e)
        {
            // Jumps to page 0 unconditionally.
            Session["ProjectCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnPrés control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnPrés_Click(Object sender, ImageClickEventArgs e)
        {
            // Moves the selection one row up within the current page only. At row 0, or with no
            // selection (-1), nothing happens, and it never crosses to the previous page.
            if (GVProjects.SelectedIndex != 0 && GVProjects.SelectedIndex != -1)
            {
                InitializeSession(GVProjects.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnSuiv control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnSuiv_Click(Object sender, ImageClickEventArgs e)
        {
            // Moves one row down within the page and does nothing at the last row. With no
            // selection (-1) and at least one row, the test passes and row 0 is selected, since -1
            // + 1 is 0.
            if (GVProjects.SelectedIndex != GVProjects.Rows.Count - 1)
            {
                InitializeSession(GVProjects.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnFin control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFin_Click(Object sender, ImageClickEventArgs e)
        {
            // Jumps straight to the last page unless already there.
            if ((int)Session["ProjectCurrentPageIndex"] != GVProjects.PageCount - 1)
            {
                Session["ProjectCurrentPageIndex"] = GVProjects.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Fills the page grid.
        /// </summary>
        private void FillPageGrid()
        {
            // Row 0 of the newly set page becomes the selection, and its keys replace the session
            // codes.
            InitializeSession(0);

            // The page label shows a 1-based page number when rows exist; with no rows it shows
            // the raw 0-based index, for example "Page : 0 / 0".
            if (GVProjects.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVProjects.PageIndex.ToString() + " / " + GVProjects.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProjects.PageIndex + 1).ToString() + " / " + GVProjects.PageCount.ToString();
            }

            FillLblCurrentItem();
        }

        #endregion

        #region Filter GVProject

        /// <summary>
        /// Positions the filtergv projects.
        /// </summary>
        private void PositionFilterGVProjects()
        {
            // When Flag is set, the nine boxes are refilled from the stored filter; otherwise all
            // of them are blanked. The casts assume a Project is stored under ProjectFilter.
            if (((Project)Session["ProjectFilter"]).Flag == true)
            {
                TxtFilterProjectCode.Text = ((Project)Session["ProjectFilter"]).ProjectCode;
                TxtFilterProductLabel.Text = ((Project)Session["ProjectFilter"]).ProductCode;
                TxtFilterProjectLabel.Text = ((Project)Session["ProjectFilter"]).ProjectLabel;
                TxtFilterManager.Text = ((Project)Session["ProjectFilter"]).ProjectManagerFullName;
                TxtFilterUnitCapacityLabel.Text = ((Project)Session["ProjectFilter"]).UnitCapacityLabel;
                TxtFilterProportioningTypeLabel.Text = ((Project)Session["ProjectFilter"]).ProportioningTypeLabel;
                TxtFilterCreatedDate.Text = ((Project)Session["ProjectFilter"]).LaunchDateLabel;
                TxtFilterStatusCode.Text = ((Project)Session["ProjectFilter"]).StatusLabel;
                TxtFilterFrequencyTiming.Text = ((Project)Session["ProjectFilter"]).TimingFrequencyLabel;
            }
            else
            {
                TxtFilterProjectCode.Text = "";
                TxtFilterProductLabel.Text = "";
                TxtFilterProjectLabel.Text = "";
                TxtFilterManager.Text = "";
                TxtFilterUnitCapacityLabel.Text = "";
                TxtFilterProportioningTypeLabel.Text = "";
                TxtFilterCreatedDate.Text = "";
                TxtFilterStatusCode.Text = "";
                TxtFilterFrequencyTiming.Text = "";

            }

        }


        /// <summary>
        /// Prédicates the filter.
        /// </summary>
        /// <param name="objproject">The objProject.</param>
        /// <returns></returns>
        private bool PrdicateFilter(Project objproject)
        {
            // A project is kept only if every one of the nine helper checks returns false; the
            // first check that returns true drops it. The launch date goes through a separate date
            // helper.
            if (Commun.IsEquals(TxtFilterProjectLabel, objproject.ProjectLabel)) return false;
            if (Commun.IsEquals(TxtFilterProductLabel, objproject.ProductCode)) return false;
            if (Commun.IsEquals(TxtFilterManager, objproject.ProjectManagerFullName)) return false;
            if (Commun.IsEquals(TxtFilterProjectCode, objproject.ProjectCode)) return false;
            if (Commun.IsEquals(TxtFilterUnitCapacityLabel, objproject.UnitCapacityLabel)) return false;
            if (Commun.IsEquals(TxtFilterProportioningTypeLabel, objproject.ProportioningTypeLabel)) return false;
            if (Commun.IsEqualsDate(TxtFilterCreatedDate, objproject.LaunchDateLabel)) return false;
            if (Commun.IsEquals(TxtFilterStatusCode, objproject.StatusLabel)) return false;
            if (Commun.IsEquals(TxtFilterFrequencyTiming, objproject.TimingFrequencyLabel)) return false;

            return true;
        }

        /// <summary>
        /// Filters the gv projects.
        /// </summary>
        private void FilterGVProjects()
        {
            ((Project)Session["ProjectFilter"]).Flag = true;
            ((Project)Session["ProjectFilter"]).ProjectCode = TxtFilterProjectCode.Text;
            ((Project)Session["ProjectFilter"]).ProductCode = TxtFilterProductLabel.Text;
            ((Project)Session["ProjectFilter"]).ProjectLabel = TxtFilterProjectLabel.Text;
            ((Project)Session["ProjectFilter"]).ProjectManagerFullName = TxtFilterManager.Text;
            ((Project)Session["ProjectFilter"]).PrescriptionInfo = TxtFilterUnitCapacityLabel.Text;
            ((Project)Session["ProjectFilter"]).ProportioningTypeLabel = TxtFilterProportioningTypeLabel.Text;
            ((Project)Session["ProjectFilter"]).LaunchDateLabel = TxtFilterCreatedDate.Text;
            ((Project)Session["ProjectFilter"]).StatusLabel = TxtFilterStatusCode.Text;
            ((Project)Session["ProjectFilter"]).TimingFrequencyLabel = TxtFilterFrequencyTiming.Text;
            // The stored filter is written first so it survives to the next first load. FindAll
            // over the full session list then builds a new list that replaces CurrentViewList,
            // leaving Session["ProjectList"] itself unchanged.
            CurrentViewList = ((List<Project>)Session["ProjectList"]).FindAll(PrdicateFilter);

            // Sorting must come before FillGVProjects, because SetNewIndexs looks up the selected
            // project's position in the sorted list.
            SortData();

            FillGVProjects();

        }
        #endregion

        /// <summary>
        /// Handles the GridView_Sort event of the GVProjects control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewSortEventArgs"/> instance containing the event data.</param>
        protected void GVProjects_Sorting(Object sender, GridViewSortEventArgs e)
        {
            // The direction flips on every sort request, whatever column is clicked. After an
            // ascending sort on one column, clicking a different column sorts it descending. Any
            // value other than "Ascending", an unset one included, becomes ascending.
            if (((Project)Session["ProjectFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Project)Session["ProjectFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Project)Session["ProjectFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Project)Session["ProjectFilter"]).SortColumn = e.SortExpression;

            // Sorts in place, binds, finds the selected project again and reselects it, so the
            // same project stays current under the new order.
            SortData();
            BindData();

            SetNewIndexs();

            InitializeSession((int)Session["ProjectCurrentIndex"]);
        }
        #region Export Data

        /// <summary>
        /// Handles the Click event of the ImgBtnExport control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnExport_Click(Object sender, ImageClickEventArgs e)
        {
            // Exports the whole filtered and sorted CurrentViewList, not only the visible page.
            List<EditionData> resultat = ProjectsListEdition(CurrentViewList);
            // Each filter line pairs a translated column header with the current value of its box.
            List<EditionFilter> resultatF = LstProjectsFilter();

            // Edition receives the title, data rows, filter lines, report path, two label strings
            // (both empty here) and the file name before the popup script is queued.
            Edition.InitDataExport(GetTitle(), resultat, resultatF,
                GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            // The grid itself is stored in session under GridView, alongside the export data.
            Session["GridView"] = GVProjects;
            // The option window is opened on the client only when at least one row was exported;
            // an empty list shows an alert instead.
            if (resultat.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(
                    string.Format(
                        "gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString()
                        + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        /// <summary>
        /// Gets the name of the file.
        /// </summary>
        /// <returns></returns>
        private string GetFileName()
        {
            // Clears the user's temporary files before naming the new export.
            Commun.ClearTemp(this.Page.User.Identity.Name);
            // The name is the user name plus the page title after its last colon and the character
            // that follows it. A title "Projects : List" has its colon at index 9, so the text
            // starts at 11 and gives "List". A title without a colon gives -1 + 2, which drops its
            // first character.
            return this.Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Gets the path.
        /// </summary>
        /// <returns></returns>
        private string GetPath()
        {
            // Maps the site-relative report definition path to a physical server path.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/ProjectsList.rpt");
        }

        /// <summary>
        /// Gets the title.
        /// </summary>
        /// <returns></returns>
        private string GetTitle()
        {
            // The title key appends "01" to the treatment code and is looked up in the profile's
            // culture.
            string strKeycode = Commun.PROJECTTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", strKeycode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// LSTs the product filter.
        /// </summary>
        /// <returns></returns>
        private List<EditionFilter> LstProjectsFilter()
        {
            List<EditionFilter> lstEditionFilter = new List<EditionFilter>();

            // The order and header indexes follow the DataField order in ProjectsListEdition, so
            // each filter line sits over its column; only the date filter is tagged as a date.
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[3].HeaderText, TxtFilterProjectCode.Text));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[4].HeaderText, TxtFilterCreatedDate.Text, ExportDataType.Tdate));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[5].HeaderText, TxtFilterStatusCode.Text));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[6].HeaderText, TxtFilterManager.Text));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[7].HeaderText, TxtFilterFrequencyTiming.Text));
            
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[8].HeaderText, TxtFilterProjectLabel.Text));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[9].HeaderText, TxtFilterProductLabel.Text));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[10].HeaderText, TxtFilterUnitCapacityLabel.Text));
            lstEditionFilter.Add(new EditionFilter(GVProjects.Columns[11].HeaderText, TxtFilterProportioningTypeLabel.Text));

            return lstEditionFilter;
        }

        /// <summary>
        /// LSTs the production list edition.
        /// </summary>
        /// <param name="lstData">Les données à exporter.</param>
        public List<EditionData> ProjectsListEdition(List<Project> lstData)
        {
            // Builds one EditionData per project, in list order. An empty input gives an empty
            // list, which ImgBtnExport_Click reports as having no data.
            List<EditionData> lstEditionData = new List<EditionData>();

            foreach (Project objProject in lstData)
            {
                EditionData objEditionData = new EditionData();

                // DataField1 to DataField9 follow grid columns 3 to 11 in order.
                objEditionData.DataField1 = objProject.ProjectCode;
                objEditionData.DataField2 = objProject.LaunchDateLabel;
                objEditionData.DataField3 = objProject.StatusLabel;
                objEditionData.DataField4 = objProject.ProjectManagerFullName;
                objEditionData.DataField5 = objProject.TimingFrequencyLabel;
                objEditionData.DataField6 = objProject.ProjectLabel;                
                objEditionData.DataField7 = objProject.ProductLabel;
                objEditionData.DataField8 = objProject.UnitCapacityLabel;
                objEditionData.DataField9 = objProject.ProportioningTypeLabel;

                // DataField10 carries the profile theme on every row instead of project data.
                objEditionData.DataField10 = Profile.Theme;

                lstEditionData.Add(objEditionData);
            }

            return lstEditionData;
        }
        #endregion

        #region Session Gestion
        /// <summary>
        /// Initialize Session
        /// </summary>
        private void InitializeSession(int value)
        {
            // Restores the stored page if it still exists. If filtering or deletion shrank the
            // list, for example stored page 4 with PageCount 2, the grid keeps its current
            // PageIndex and the session value is corrected to match.
            if ((int)Session["ProjectCurrentPageIndex"] < GVProjects.PageCount)
            {
                GVProjects.PageIndex = (int)Session["ProjectCurrentPageIndex"];
            }
            else
            {
                Session["ProjectCurrentPageIndex"] = GVProjects.PageIndex;
            }
            // This first bind makes Rows.Count reflect the rows of the chosen page before the
            // requested row is checked.
            BindData();
            // An index past the page's rows falls back to row 0: with 3 rows on the last page, a
            // value of 7 becomes 0. A value of -1 passes through and leaves no row selected.
            if (value >= GVProjects.Rows.Count) value = 0;
            GVProjects.SelectedIndex = value;
            Session["ProjectCurrentIndex"] = value;


            // Binds again with the selection set, before its data keys are read.
            BindData();

            // With no selected row, for example on an empty list or with value -1, all three codes
            // become empty strings, and FillMenu and the permission checks then see those.
            if (GVProjects.SelectedDataKey != null)
            {
                ProjectCode = GVProjects.SelectedDataKey["ProjectCode"].ToString();
                ProductCode = GVProjects.SelectedDataKey["ProductCode"].ToString();
                StatusCode = GVProjects.SelectedDataKey["StatusCode"].ToString();
            }
            else
            {
                StatusCode = "";
                ProjectCode = "";
                ProductCode = "";
            }

            // Updates the item and page labels for the new selection.
            FillLblCurrentItem();
        }

        /// <summary>
        /// Initialize SessionList
        /// </summary>
        private void InitializeSessionList()
        {
            // Reloads the full project list for the profile and culture; the filter is applied
            // later, in memory, by FilterGVProjects.
            Session["ProjectList"] = ProjectManager.ProjectsList("All", "", "", Profile.ProfileCode, Profile.Culture);
        }
        #endregion

        #region Excel Save

        /// <summary>
        /// Gets the filter label.
        /// </summary>
        /// <returns></returns>
        private string GetFilterLabel()
        {
            // Both label helpers return empty strings, so the export gets its filter text only
            // from the EditionFilter list.
            return "";
        }

        /// <summary>
        /// Gets the filter label for PDF.
        /// </summary>
        /// <returns></returns>

        private string GetFilterLabelForPDF()
        {
            return "";
        }
        #endregion Gestion Excel

        #region Menu management

        /// <summary>
        /// Handles the Click event of the MProduct control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="skmMenu.MenuItemClickEventArgs"/> instance containing the event data.</param>
        protected void MProjects_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            // Menu handlers write pop-up scripts with Response.Write and use the Post variants of
            // MessageManager. The row buttons instead queue scripts through Anthem and use the
            // plain variants.
            switch (e.CommandName)
            {
                case "New":
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProjectsNew.aspx\",'ProductsNew','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    break;
                case "Edit":
                    // Edit, Delete and Closed each need IsUpdatedProject to pass for the current
                    // code and a row to be selected; otherwise the denial message is shown.
                    if (Commun.IsUpdatedProject(ProjectCode) && GVProjects.SelectedDataKey != null)
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProjectsEdit.aspx\",'ProductsEdit','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    else
                    {
                        // Removes every "!" from the resource text and appends the code and a
                        // single "!", so for code P01 the message ends with " : P01 !".
                        MessageManager.AlertMsgPost(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode + " !");
                    }
                    break;
                case "Delete":
                    if (Commun.IsUpdatedProject(ProjectCode) && GVProjects.SelectedDataKey != null)
                    {
                        // Delete and Close are deferred: the delegate runs only if the user
                        // confirms, and it acts on whichever row ProjectCurrentIndex points to at
                        // that time.
                        BLL.Delegate objDelegateDelete = new BLL.Delegate(ProjectsDelete);
                        MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", ProjectCode), objDelegateDelete);
                    }
                    else
                    {
                        MessageManager.AlertMsgPost(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode + " !");
                    }
                    break;
                case "Closed":
                    if (Commun.IsUpdatedProject(ProjectCode) && GVProjects.SelectedDataKey != null)
                    {
                        BLL.Delegate objDelegateClosed = new BLL.Delegate(ClosedProjects);
                        MessageManager.ConfirmPost(Resources.Messages.MsgConfirmClosedProject.Replace("#1", ProjectCode), objDelegateClosed);
                    }
                    else
                    {
                        MessageManager.AlertMsgPost(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode + " !");
                    }
                    break;
                case "Open":
                    // Opening is checked with ProjectAuthorizationsCount instead of
                    // IsUpdatedProject. It runs at once without confirmation, then re-applies the
                    // stored filter so the new status shows.
                    if (UserManager.ProjectAuthorizationsCount("InterveningKey", "", ProjectCode))
                    {
                        OpenProjects();
                        PositionFilterGVProjects();
                        FilterGVProjects();
                    }
                    else
                    {
                        MessageManager.AlertMsgPost(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode + " !");
                    }
                    break;

            }
        }

        /// <summary>
        /// Closedproducts this instance.
        /// </summary>
        private void ClosedProjects()
        {
            // The new Project is replaced when the index is in range; otherwise nothing is updated
            // or traced.
            Project objProject = new Project();

            // Converts the selected row index into a position in CurrentViewList through a shared
            // helper, then checks that the position is inside the list.
            int iIndex = Commun.GetIndex(GVProjects, (int)Session["ProjectCurrentIndex"]);

            if (CurrentViewList.Count > iIndex)
            {

                objProject = CurrentViewList[iIndex];
                // Writes status "0", saves it with the UpdateStatusCode command, then records a
                // trace entry tagged with the project code.
                objProject.StatusCode = "0";
                ProjectManager.ProjectsUpadte("UpdateStatusCode", objProject);

                string strTemp = string.Format("{0} :{1}", Resources.Projects.LblCode, objProject.ProjectCode);
                Commun.CreateTrace("2", "4", strTemp, objProject.ProjectCode, "", "", "");
            }
        }

        /// <summary>
        /// Works like ClosedProjects but sets status "1" and records a different trace category. It
        /// uses the same ProjectCurrentIndex selection, and its callers re-filter afterwards so the
        /// grid shows the change.
        /// </summary>
        private void OpenProjects()
        {
            Project objProject = new Project();

            int iIndex = Commun.GetIndex(GVProjects, (int)Session["ProjectCurrentIndex"]);

            if (CurrentViewList.Count > iIndex)
            {

                objProject = CurrentViewList[iIndex];
                objProject.StatusCode = "1";
                ProjectManager.ProjectsUpadte("UpdateStatusCode", objProject);

                string strTemp = string.Format("{0} :{1}", Resources.Projects.LblCode, objProject.ProjectCode);
                Commun.CreateTrace("2", "7", strTemp, objProject.ProjectCode, "", "", "");
            }
        }

        /// <summary>
        /// Products the delete.
        /// </summary>
        private void ProjectsDelete()
        {
            // Deletion targets the list entry under the current selection, in the same way as
            // ClosedProjects.
            Project objProject = new Project();

            int iIndex = Commun.GetIndex(GVProjects, (int)Session["ProjectCurrentIndex"]);

            if (CurrentViewList.Count > iIndex)
            {
                objProject = CurrentViewList[iIndex];
                // Deletes with the Product&Project command.
                ProjectManager.ProjectsDelete("Product&Project", objProject);

                // The selection steps back one row so it does not fall past the end after the
                // removal; at row 0 it stays where it is.
                if ((int)Session["ProjectCurrentIndex"] > 0)
                {
                    Session["ProjectCurrentIndex"] = (int)Session["ProjectCurrentIndex"] - 1;
                }

                // Reloads from ProjectManager so the deleted project leaves
                // Session["ProjectList"], then restores and re-applies the stored filter.
                InitializeSessionList();

                PositionFilterGVProjects();
                FilterGVProjects();
            }

        }
        #endregion

        #region GridView

        /// <summary>
        /// Handles the SelectedIndexChanging event of the Row control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewSelectEventArgs"/> instance containing the event data.</param>
        protected void GVProjects_SelectedIndexChanging(Object sender, GridViewSelectEventArgs e)
        {
            // The new row becomes current before FillMenu runs, so the Closed or Open entry
            // matches its status.
            InitializeSession(e.NewSelectedIndex);
            FillMenu();
        }

        /// <summary>
        /// Handles the E event of the Row_Editing control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void Row_Editing(Object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgBtn = (Anthem.ImageButton)sender;

            // Acts only on clicks within the top-left 15 by 15 pixels of the image.
            // CommandArgument is parsed as the row index and selected first, so ProjectCode holds
            // the clicked row's code when the permission is checked.
            if (e.X < 15 && e.Y < 15 && imgBtn != null)
            {
                InitializeSession(Convert.ToInt32(imgBtn.CommandArgument));
                if (Commun.IsUpdatedProject(ProjectCode))
                {
                    // The edit window script is queued for the client through Anthem, instead of
                    // being written to the response as the menu does.
                    Anthem.Manager.AddScriptForClientSideEval(
                        ("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProjectsEdit.aspx\",'ProductsEdit','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode + " !");
                }
            }
        }

        /// <summary>
        /// Handles the D event of the Row_Deleting control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void Row_Deleting(Object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgBtn = (Anthem.ImageButton)sender;

            if (e.X < 15 && e.Y < 15 && imgBtn != null)
            {
                InitializeSession(Convert.ToInt32(imgBtn.CommandArgument));
                if (Commun.IsUpdatedProject(ProjectCode))
                {
                    // The confirmation runs ProjectsDelete only when accepted, on the row just
                    // selected.
                    BLL.Delegate objDelegateDelete = new BLL.Delegate(ProjectsDelete);
                    MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", ProjectCode), objDelegateDelete);
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode + " !");              
                }
            }
        }

        /// <summary>
        /// Handles the D event of the Row_Closing control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void Row_Closing(Object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgBtn = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && imgBtn != null)
            {
                InitializeSession(Convert.ToInt32(imgBtn.CommandArgument));
                // Closing and opening from the row button both need ProjectAuthorizationsCount,
                // unlike row edit and delete, which use IsUpdatedProject.
                if (UserManager.ProjectAuthorizationsCount("InterveningKey", "", ProjectCode))
                {
                    // For status "1" the icon switches to the closed image at once, while the
                    // actual close waits for confirmation.
                    if (StatusCode == "1")
                    {
                        imgBtn.ImageUrl = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/"
                        + Profile.Theme
                        + "_"
                        + Profile.Culture
                        + "/Images/ImgCommun/img_mn_closed.gif";
                        BLL.Delegate objDelegateClosed = new BLL.Delegate(ClosedProjects);
                        MessageManager.Confirm(Resources.Messages.MsgConfirmClosedProject.Replace("#1", ProjectCode), objDelegateClosed);
                    }
                    else if (StatusCode == "0")
                    {
                        // For status "0" the project is reopened immediately, the full list is
                        // reloaded and the filter is re-applied.
                        imgBtn.ImageUrl = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/"
                        + Profile.Theme
                        + "_"
                        + Profile.Culture
                        + "/Images/ImgCommun/img_mn_opened.gif";
                        OpenProjects();
                        InitializeSessionList();
                        FilterGVProjects();
                    }
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblMsgDeniedUpdateProject.Replace("!", "") + " : " + ProjectCode);
                    return;                   
                }
            }
        }
        #endregion   

        /// <summary>
        /// Filters the btn1_ click.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFilter1_Click(Object sender, ImageClickEventArgs e)
        {
            // Re-applies all nine filter boxes using their current text.
            FilterGVProjects();
        }

        #region Form Management

        /// <summary>
        /// Fill the current item label and products Page status label.
        /// </summary>
        private void FillLblCurrentItem()
        {
            // The item label numbers the selection across the whole filtered list: the helper's
            // position plus one, over CurrentViewList.Count, for example "3 / 42". An empty page
            // shows "0 / 0".
            if (GVProjects.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex (GVProjects, GVProjects.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            //Page Label
            if (GVProjects.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVProjects.PageIndex.ToString() + " / " + GVProjects.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProjects.PageIndex + 1).ToString() + " / " + GVProjects.PageCount.ToString();
            }
        }
        #endregion
        /// <summary>
        /// Prédicates the key.
        /// </summary>
        /// <param name="obj">The obj.</param>
        /// <returns></returns>
        private bool PrdicateKey(Objects.Projects.Project obj)
        {
            // Used with FindIndex to locate the selected project by code; if codes repeat, the
            // first match wins.
            if (obj.ProjectCode == ProjectCode)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Sets the new indexs.
        /// </summary>
        public void SetNewIndexs()
        {
            // Maps the selected project's list position to a row and a page: position 23 with
            // PageSize 10 gives row 3 on page 2. When the project is no longer in the list, the
            // stored indexes are left as they were.
            int index = CurrentViewList.FindIndex(PrdicateKey);
            if (index != -1)
            {
                Session["ProjectCurrentIndex"] = index % GVProjects.PageSize;
                Session["ProjectCurrentPageIndex"] = index / GVProjects.PageSize;
            }
        }

        /// <summary>
        /// Sorts CurrentViewList in place with a ProjectCollection comparer built from the stored
        /// direction and column. Both are kept in Session["ProjectFilter"], so the order survives
        /// between requests.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new Objects.Projects.ProjectCollection(((Project)Session["ProjectFilter"]).SortDirection,
                                                                               ((Project)Session["ProjectFilter"]).SortColumn));
        }
    }
}
