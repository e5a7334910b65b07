/*
 * An ASP.NET user control that shows planification tasks in a grid with paging, per-column
 * filters, sorting, row selection, deletion and export, using Anthem callbacks to re-render parts
 * of the page. On first load it loads the full task list into Session["TaskList"] and restores the
 * saved filter. It then applies the filter to build CurrentViewList, sorts that list and binds the
 * grid. The selection is kept in session as a row index, a page index and the four key codes of
 * the selected task. After each refilter, sort or delete, SetNewIndexs uses those codes to find
 * the same task again. Deletes go through a confirmation delegate, then reload the full list and
 * rerun the filter. The control expects Session["TaskFilter"], Session["TaskCurrentIndex"],
 * Session["TaskCurrentPageIndex"] and Session["SitePath"] to be set already, because it reads them
 * without a null check.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using AnthemExtensions;
using Objects.Commun;
using Objects.Editions;
using Anthem;

namespace Modules.Interfaces.Controls
{

    public partial class Modules_Interfaces_Controls_PlanificationTasks : System.Web.UI.UserControl, Objects.Interfaces.IPartageInterfaceInformation
    {
        #region Controls
        protected Anthem.ImageButton ImgBtnExport;
        /// <summary>
        /// ImgBtnDebut and ImgBtnFin jump to the first and last page, and ImgBtnPrevPage and
        /// ImgBtnNextPage step one page. ImgBtnPrés and ImgBtnSuiv move the selection one row
        /// within the current page.
        /// </summary>
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected skmMenu.Menu MnuTasks;
        protected Anthem.Panel PnlPlanificationsTasksMenu;
        /// <summary>
        /// Each filter text box is read by PrdicateFilter, LstFilter and DeleteAllTask, and is
        /// saved to and restored from Session["TaskFilter"]. TxtFilterOriginalLastUpdate is set up
        /// as a date filter and is compared as a date.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterLaunchCode;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterTaskLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterProjectCode;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterOtherCode;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterOriginalLastUpdate;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.Panel PnlFilter;
        protected AnthemExtensions.GridView GVTask;
        protected Anthem.Panel PnlPlanificationTasks;
        #endregion
        #region Session
        #region Profil
        /// <summary>
        /// Typed profile of the current user. Its Culture drives the resource and list lookups, and
        /// its Theme drives row styling and the export data.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        #endregion
        #region ApplicationInstance
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        } 
        #endregion

        #region Liste TaskList
        /// <summary>
        /// Liste TaskList.
        /// </summary>
        public  List<Objects.Interfaces.Task> CurrentViewList
        {
            // The filtered and sorted subset of Session["TaskList"] that the grid binds to. If the
            // session entry is missing, the getter first stores an empty list, so callers never
            // receive null. SortData sorts the list this getter returns in place.
            get
            {
                if (Session["TaskCurrentViewList"] != null)
                {
                    return (List<Objects.Interfaces.Task>)Session["TaskCurrentViewList"];
                }
                else
                {
                    Session["TaskCurrentViewList"] = new List<Objects.Interfaces.Task>();
                    return (List<Objects.Interfaces.Task>)Session["TaskCurrentViewList"];
                }
            }
            set { Session["TaskCurrentViewList"] = value; }
        }
        #endregion

        #region TaskCode
        /// <summary>
        /// Propriété TaskCode.
        /// </summary>
        public  string TaskCode
        {
            // One of the four key codes of the selected row, written by InitializeSessionTask. It
            // returns "" when the session entry is absent, so PrdicateKey compares strings and
            // never meets null.
            get
            {
                if (Session["C_TaskCode"] != null)
                {
                    return Session["C_TaskCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_TaskCode"] = value; }
        }
        #endregion

        #region ProjectCode
        /// <summary>
        /// Propriété ProjectCode.
        /// </summary>
        public  string ProjectCode
        {
            // Key code of the selected row, with the same "" default. It is also passed
            // URL-encoded to the New window and used as the prefix of the export title.
            get
            {
                if (Session["C_ProjectCode"] != null)
                {
                    return Session["C_ProjectCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_ProjectCode"] = value; }
        }
        #endregion

        #region LunchCode
        /// <summary>
        /// Propriété LunchCode.
        /// </summary>
        public  string LunchCode
        {
            // Key code of the selected row, with the same "" default, compared against
            // Task.LunchCode in PrdicateKey.
            get
            {
                if (Session["C_LunchCode"] != null)
                {
                    return Session["C_LunchCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_LunchCode"] = value; }
        }
        #endregion

        #region OtherCode
        /// <summary>
        /// Propriété OtherCode.
        /// </summary>
        public  string OtherCode
        {
            // Key code of the selected row, with the same "" default, compared against
            // Task.OtherCode in PrdicateKey.
            get 
            {
                if (Session["C_OtherCode"] != null)
                {
                    return Session["C_OtherCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_OtherCode"] = value; }
        }
        #endregion

        #region ConditionToDelete
        /// <summary>
        /// Propriété ConditionToDelete.
        /// </summary>
        public  string ConditionToDelete
        {
            // Session-backed string with the same pattern: it returns "" when the entry is absent.
            get
            {
                if (Session["C_ConditionToDelete"] != null)
                {
                    return Session["C_ConditionToDelete"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["C_ConditionToDelete"] = value; }      
        }
        #endregion

        #region IsAuthorized
        /// <summary>
        /// Propriété IsAuthorized.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                // It defaults to false when absent. InitializeGlobalisation sets it from the
                // user's treatment authorizations, and the Delete menu command does nothing unless
                // it is true.
                if (Session["C_IsAuthorized"] != null)
                {
                    return Convert.ToBoolean(Session["C_IsAuthorized"]);
                }
                else
                {
                    return false;
                }
            }
            set { Session["C_IsAuthorized"] = value; }
        }
        #endregion

        #endregion

        #region Partage d'Informations

        /// <summary>
        /// Exposes this control as the provider side of the web part connection named
        /// "FournisseurConsommateur". It returns itself because the class implements the shared
        /// interface.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Interfaces.IPartageInterfaceInformation IPartageInterfaceInformation() { return this; }

        #endregion

        #region Page_Load
        /// <summary>
        /// The hover effect is added on every request, callbacks included. The remaining setup runs
        /// only on the first load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                // The steps below run in a required order. The authorization check sets column 0
                // before any data binding, and PageSize must be set before FilterGridViewTask
                // because SetNewIndexs divides by it. PositionFilterGridViewTask must come before
                // FilterGridViewTask: the filter step writes the text boxes back into
                // Session["TaskFilter"], so running it first would overwrite the saved filter with
                // empty boxes.
                Objects.Commun.Commun.TextBoxFilterDate(TxtFilterOriginalLastUpdate);          
                InitializeSessionTaskList();
                InitializeGlobalisation();
                // The page size comes from parameter "03". Convert.ToInt32 throws if that value is
                // not numeric, and a value of 0 would make the division in SetNewIndexs throw.
                GVTask.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                FillMenu();
                PositionFilterGridViewTask();
                FilterGridViewTask();
            }
        }
        #endregion

        #region AddSabierToControls
        /// <summary>
        /// Ajout l'effet de survol.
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
        #endregion

        #region InitializeGlobalisation
        /// <summary>
        /// Modifie le language
        /// </summary>
        private void InitializeGlobalisation()
        {
           
            // Tooltips and column headers come from resource classes, so they follow the current
            // culture.
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // The header indices 1 to 5 match the column order used by LstFilter and ListEdition.
            // LstFilter reuses these header texts as the filter labels in the export.
            GVTask.Columns[1].HeaderText = Resources.Interfaces.LblLunchLabel;
            GVTask.Columns[2].HeaderText = Resources.Interfaces.LblTaskType;  
            GVTask.Columns[3].HeaderText = Resources.Interfaces.LblProject;
            GVTask.Columns[4].HeaderText = Resources.Interfaces.LblOtherCode;
            GVTask.Columns[5].HeaderText = Resources.Interfaces.LblOriginalLastUpdate;
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            // The non-authorized layout is set first: the delete column is hidden and the width is
            // 954 pixels. Any authorization with code "UPDATE" then switches to the authorized
            // layout, which shows column 0 and widens the grid and filter panel by 20 pixels to
            // 974.
            IsAuthorized = false;
            GVTask.Columns[0].Visible = false;
            GVTask.Width = System.Web.UI.WebControls.Unit.Pixel(954);
            PnlFilter.Width = System.Web.UI.WebControls.Unit.Pixel(954);
            List<Objects.Users.TreatmentAuthorization> lstUPDATE = new List<Objects.Users.TreatmentAuthorization>();
            // Authorizations are looked up for the logged-in user name, the ACTIONTREAT treatment
            // and the profile culture. The loop does not stop at a match, but repeated "UPDATE"
            // entries set the same values again.
            lstUPDATE = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.ACTIONTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization objUPDATE in lstUPDATE)
            {
                if (objUPDATE.AuthorizationCode == "UPDATE")
                {
                    IsAuthorized = true;
                    GVTask.Columns[0].Visible = true;
                    GVTask.Width = System.Web.UI.WebControls.Unit.Pixel(974);
                    PnlFilter.Width = System.Web.UI.WebControls.Unit.Pixel(974);
                }
            }
            GVTask.DataBind();
        }

        #endregion

        #region FillMenu
        /// <summary>
        /// Remplie la barre de menu.
        /// </summary>
        private void FillMenu()
        {
            // Clearing first keeps repeated calls from stacking duplicate menu items.
            MnuTasks.Items.Clear();

            Objects.Commun.Commun.SetStyleMnuCmd(MnuTasks);
            // The root item has no text and shows only the drop-down image. Its sub-items carry
            // the command names "Delete" and "New", which MnuTasks_MenuItemClick switches on.
            // Session["SitePath"] must be set, or ToString throws.
            MnuTasks.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() +  "/Images/img_mn_down.gif"));

            MnuTasks.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            MnuTasks.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));

            // Anthem re-renders the menu panel after a callback only when this flag is set.
            PnlPlanificationsTasksMenu.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Handles the menu sub-items by CommandName. Any other command falls through and does
        /// nothing.
        /// </summary>
        protected void MnuTasks_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            BLL.Delegate del;
            switch (e.CommandName)
            {
                case "Delete":
                    // Users without the UPDATE authorization get no response at all from Delete:
                    // no message and no deletion.
                    if (!IsAuthorized)
                    {
                        break;
                    }
                    del = new BLL.Delegate(DeleteAllTask);
                    // The confirmation message has its "#1" placeholder replaced by the "selected
                    // task" label. DeleteAllTask runs only after the user confirms through
                    // ConfirmPost.
                    BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", Resources.Interfaces.LblSelectedTask), del);
                    break;
                case "New":
                    // Writes a script straight into the response that opens
                    // PlanificationTasksNew.aspx in a fixed-size popup. It passes the selected
                    // row's ProjectCode, URL-encoded, in the query string.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Interfaces/WebUI/" + "PlanificationTasksNew.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "\",'PlanificationTasksNew','left=300,top=150,width=328,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
            }
        }
        #endregion

        #region Method

        #region InitializeSessionTask
        /// <summary>
        /// Initialise TaskList.
        /// </summary>
        private void InitializeSessionTask(int value)
        {
            // An index at or past the number of rows on the current page wraps to the first row.
            // For example, with 5 rows a value of 7 becomes 0. Negative values are not changed.
            // Rows.Count here reflects the previous bind.
            if (value >= GVTask.Rows.Count)
            {
                value = 0;
            }

            GVTask.SelectedIndex = value;
            Session["TaskCurrentIndex"] = value;

            // The stored page index is applied only while it is still a valid page. For example,
            // if the stored page is 3 but the new list gives only 2 pages, the grid's current page
            // is kept and written back to the session.
            if ((int)Session["TaskCurrentPageIndex"] < GVTask.PageCount)
            {
                GVTask.PageIndex = (int)Session["TaskCurrentPageIndex"];
            }
            else
            {
                Session["TaskCurrentPageIndex"] = GVTask.PageIndex;
            }

            // Rebinding applies the new SelectedIndex and PageIndex before SelectedDataKey is
            // read. Both session entries must already hold ints, or the unboxing casts throw.
            BindData();

            // SelectedDataKey is null when no row is selected, for example after filtering to an
            // empty list. The four codes are then cleared to "", so later PrdicateKey calls match
            // no real task unless its four fields are all empty.
            if (GVTask.SelectedDataKey != null)
            {   
                ProjectCode = GVTask.SelectedDataKey["ProjectCode"].ToString();
                OtherCode = GVTask.SelectedDataKey["OtherCode"].ToString();
                TaskCode = GVTask.SelectedDataKey["TaskCode"].ToString();
                LunchCode = GVTask.SelectedDataKey["LunchCode"].ToString();
            }
            else
            {
                ProjectCode = "";
                OtherCode = "";
                TaskCode = "";
                LunchCode = "";
            }
            FillLblCurrentItem();
        }
        #endregion

        #region InitializeSessionTaskList
        /// <summary>
        /// Initialise TaskList.
        /// </summary>
        private void InitializeSessionTaskList()
        {
            // Reloads the full task list for the profile culture. This happens on first load and
            // after every delete, so the filter always runs against fresh data.
            Session["TaskList"] = BLL.InterfaceManager.TaskList("ProjectCode", "", "", "%", "", Profile.Culture);
        }
        #endregion

        #region BindData
        /// <summary>
        /// DataBinde.
        /// </summary>
        public void BindData()
        {   
            // Binds the whole CurrentViewList and lets the grid do the paging. UpdateAfterCallBack
            // makes Anthem send the grid back to the browser after a callback.
            GVTask.DataSource = CurrentViewList;
            GVTask.DataBind();
            GVTask.UpdateAfterCallBack = true;
        }
        #endregion

        #region GVTask_RowDataBound
        /// <summary>
        /// Runs for each bound row and adds the delete tooltip, the row attributes for the user's
        /// theme and the image arguments.
        /// </summary>
        protected void GVTask_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 0, Resources.Commun.MnuDelete, "");
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);          
        }
        #endregion

        #region ImgBtnFilter1_Click
        /// <summary>
        /// Reruns the full filter from all five text boxes, not only the column of this button.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGridViewTask();
        }
        #endregion

        #region ImgBtnExport_Click
        /// <summary>
        /// Export en PDF les données de la page courante.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Rows are taken from the whole CurrentViewList, so every filtered row is exported,
            // not only the visible page. The filter list pairs each column header with its current
            // filter text.
            List<EditionData> lstData = ListEdition(CurrentViewList);
            List<EditionFilter> lstFilter = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), lstData, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            // The grid object is stored in session under "GridView".
            Session["GridView"] = GVTask;
            // The export options window opens only when there are rows. With an empty list the
            // user gets an alert instead, although InitDataExport has already run.
            if (lstData.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }

        #region GetFileName
        private string GetFileName()
        {
            // Clears the user's temporary files before building the export name. The name is the
            // user name, an underscore, and the page title after its last colon minus the
            // following character. For example, "Interfaces : Tasks" gives "user_Tasks". With no
            // colon, LastIndexOf returns -1 and the substring starts at index 1.
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        } 
        #endregion

        #region GetPath
        private string GetPath()
        {
            // Maps the site-relative report template path to a physical server path. This depends
            // on Session["SitePath"].
            return System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() +  "/Reports/Interfaces/TaskList.rpt");
        } 
        #endregion

        #region GetTitle
        private string GetTitle()
        {
            // The title label is looked up in the "SIMEDITION" references by the treatment key
            // plus "01", in the profile culture. It is prefixed with the selected ProjectCode:
            // "P1" and "Task list" give "P1 : Task list", and with no selection the result is " :
            // Task list".
            string Title = Objects.Commun.Commun.PLANIFICATIONTASKTREAT + "01";
            return ProjectCode + " : " + BLL.CommunManager.ReferencesGetLabel("KeyCode", Title, "SIMEDITION", Profile.Culture);
        } 
        #endregion

        #region LstFilter
        private List<EditionFilter> LstFilter()
        {
            List<EditionFilter> lstFilter = new List<EditionFilter>();

            // One entry per filter, in grid column order 1 to 5. Only the last filter is typed as
            // a date, so the export can treat its value as a date.
            lstFilter.Add(new EditionFilter(GVTask.Columns[1].HeaderText, TxtFilterLaunchCode.Text));
            lstFilter.Add(new EditionFilter(GVTask.Columns[2].HeaderText, TxtFilterTaskLabel.Text));        
            lstFilter.Add(new EditionFilter(GVTask.Columns[3].HeaderText, TxtFilterProjectCode.Text));
            lstFilter.Add(new EditionFilter(GVTask.Columns[4].HeaderText, TxtFilterOtherCode.Text));
            lstFilter.Add(new EditionFilter(GVTask.Columns[5].HeaderText, TxtFilterOriginalLastUpdate.Text, ExportDataType.Date));
            return lstFilter;
        } 
        #endregion

        #region ListEdition
        /// <summary>
        /// Maps each task to DataField1 to DataField5 in grid column order, with the user's theme
        /// in DataField10. The date is converted with ToString, so its text follows the current
        /// culture. Input order is kept, so the export matches the sorted view.
        /// </summary>
        public List<EditionData> ListEdition(List<Objects.Interfaces.Task> lstData)
        {
            List<EditionData> lstEdition = new List<EditionData>();
            EditionData objEdition;
            foreach (Objects.Interfaces.Task objData in lstData)
            {
                objEdition = new EditionData();
                objEdition.DataField1 = objData.LunchLabel;
                objEdition.DataField2 = objData.TaskLabel;           
                objEdition.DataField3 = objData.ProjectCode;
                objEdition.DataField4 = objData.OtherCode;
                objEdition.DataField5 = objData.OriginalLastUpdate.ToString();
                objEdition.DataField10 = Profile.Theme;
                lstEdition.Add(objEdition);
            }
            return lstEdition;
        }
        #endregion

        #region GetFilterLabel
        /// <summary>
        /// Renvoi le code des filtres.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }
        #endregion

        #region GetFilterLabelForPDF
        /// <summary>
        /// Renvoi le label des filtres.
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            return "";
        }
        #endregion

        #endregion

        #region GVTask_SelectedIndexChanging
        /// <summary>
        /// Routes grid selection through InitializeSessionTask, which stores the new index, rebinds
        /// and loads the key codes. NewSelectedIndex is relative to the current page.
        /// </summary>
        protected void GVTask_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
        {
            InitializeSessionTask(e.NewSelectedIndex);
        }
        #endregion

        #region PositionFilterGridViewTask
        private void PositionFilterGridViewTask()
        {
            // Session["TaskFilter"] must already hold a Task, or the cast and Flag access throw.
            // Flag is set by FilterGridViewTask, so once a filter has run in this session, a later
            // first load refills the text boxes with the saved values instead of clearing them.
            if (((Objects.Interfaces.Task)Session["TaskFilter"]).Flag)
            {
                TxtFilterLaunchCode.Text = ((Objects.Interfaces.Task)Session["TaskFilter"]).LunchLabel; 
                TxtFilterTaskLabel.Text = ((Objects.Interfaces.Task)Session["TaskFilter"]).TaskLabel;
                TxtFilterProjectCode.Text = ((Objects.Interfaces.Task)Session["TaskFilter"]).ProjectCode;
                TxtFilterOtherCode.Text = ((Objects.Interfaces.Task)Session["TaskFilter"]).OtherCode;
                TxtFilterOriginalLastUpdate.Text = ((Objects.Interfaces.Task)Session["TaskFilter"]).OriginalLastUpdateLabel;
            }
            else
            {
                TxtFilterLaunchCode.Text = "";
                TxtFilterTaskLabel.Text = "";
                TxtFilterProjectCode.Text = "";
                TxtFilterOtherCode.Text = "";
                TxtFilterOriginalLastUpdate.Text = "";            
            }
        }
        #endregion

        #region FilterGridViewTask
        /// <summary>
        /// Saves all five filter texts and sets Flag, so PositionFilterGridViewTask can restore
        /// them later.
        /// </summary>
        private void FilterGridViewTask()
        {
            ((Objects.Interfaces.Task)Session["TaskFilter"]).Flag = true;

            ((Objects.Interfaces.Task)Session["TaskFilter"]).LunchLabel = TxtFilterLaunchCode.Text;  
            ((Objects.Interfaces.Task)Session["TaskFilter"]).TaskLabel = TxtFilterTaskLabel.Text;
            ((Objects.Interfaces.Task)Session["TaskFilter"]).ProjectCode = TxtFilterProjectCode.Text;
            ((Objects.Interfaces.Task)Session["TaskFilter"]).OtherCode = TxtFilterOtherCode.Text;
            ((Objects.Interfaces.Task)Session["TaskFilter"]).OriginalLastUpdateLabel = TxtFilterOriginalLastUpdate.Text;
          
            // Builds CurrentViewList from the full list with PrdicateFilter. It is then sorted by
            // the saved column and direction and bound, and FillGridViewTask restores the previous
            // selection when that task survives the filter.
            CurrentViewList = ((List<Objects.Interfaces.Task>)Session["TaskList"]).FindAll(PrdicateFilter);
            SortData();
            FillGridViewTask();
        }
        #endregion

        #region PrdicateFilter
        /// <summary>
        /// A task is kept only when none of the five checks returns true. The first check that
        /// returns true drops it, and the date is compared as its short date string.
        /// </summary>
        private bool PrdicateFilter(Objects.Interfaces.Task obj)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterProjectCode, obj.ProjectCode))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterLaunchCode, obj.LunchLabel))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterTaskLabel, obj.TaskLabel))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterOtherCode, obj.OtherCode))
            {
                return false;
            }
            if (Objects.Commun.Commun.IsEqualsDate(TxtFilterOriginalLastUpdate, obj.OriginalLastUpdate.ToShortDateString()))
            {
                return false;
            }
            return true;
        }
        #endregion

        #region ImgBtnPrevPage_Click
        /// <summary>
        /// Diminue la page en cours.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Stops at page 0. FillPageGrid then applies the new page and selects its first row.
            if ((int)Session["TaskCurrentPageIndex"] != 0)
            {
                Session["TaskCurrentPageIndex"] = (int)Session["TaskCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        #endregion

        #region ImgBtnNextPage_Click
        /// <summary>
        /// Avance la page en cours.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Stops at the last page. With PageCount 0 the limit is -1, so a stored index of 0
            // still increments.
            if ((int)Session["TaskCurrentPageIndex"] != GVTask.PageCount - 1)
            {
                Session["TaskCurrentPageIndex"] = (int)Session["TaskCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        #endregion

        #region ImgBtnDebut_Click
        /// <summary>
        /// Always resets to the first page, even when already there, which also moves the selection
        /// to its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["TaskCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        #endregion

        #region ImgBtnPrés_Click
        /// <summary>
        /// Moves up only from a real selection below the first row. It never crosses to the
        /// previous page, and SelectedIndex -1 means nothing is selected.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (GVTask.SelectedIndex != 0 && GVTask.SelectedIndex != -1)
            {
                InitializeSessionTask(GVTask.SelectedIndex - 1);
            }
        }
        #endregion

        #region ImgBtnSuiv_Click
        /// <summary>
        /// Moves down within the page only. With no selection (-1) and some rows, it selects row 0.
        /// With an empty page, -1 equals Rows.Count - 1 and nothing happens.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (GVTask.SelectedIndex != GVTask.Rows.Count - 1)
            {
                InitializeSessionTask(GVTask.SelectedIndex + 1);
            }

        }
        #endregion

        #region ImgBtnFin_Click
        /// <summary>
        /// Jumps to the last page unless already there. For example, with 5 pages the stored index
        /// becomes 4.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["TaskCurrentPageIndex"] != GVTask.PageCount - 1)
            {
                Session["TaskCurrentPageIndex"] = GVTask.PageCount - 1;
                FillPageGrid();
            }
        }
        #endregion

        #region FillPageGrid
        /// <summary>
        /// Selecting row 0 also applies the stored page index through InitializeSessionTask.
        /// </summary>
        private void FillPageGrid()
        {    
            InitializeSessionTask(0);

            // The status is 1-based when rows exist: PageIndex 2 of 5 shows "Page : 3 / 5". An
            // empty grid shows the raw PageIndex.
            if (GVTask.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVTask.PageIndex.ToString() + " / " + GVTask.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVTask.PageIndex + 1) .ToString() + " / " + GVTask.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        #endregion

        #region DeleteTask
        /// <summary>
        /// Runs as the confirmation delegate set up by Row_Deleting. It relies on
        /// Session["TaskCurrentIndex"] still holding the row chosen there.
        /// </summary>
        private void DeleteTask()
        {
            // GetIndex turns the stored row index into the position used against CurrentViewList.
            // The Count check skips the delete when that position is past the list.
            int index = Objects.Commun.Commun.GetIndex(GVTask, (int)Session["TaskCurrentIndex"]);

            if (CurrentViewList.Count > index)
            {
                Objects.Interfaces.Task objTask = new Objects.Interfaces.Task();
                objTask = CurrentViewList[index];

                BLL.InterfaceManager.TaskDelete("OtherCode", objTask);
                InitializeSessionTaskList();
                // The deleted task's keys are no longer in the list, so SetNewIndexs finds nothing
                // and keeps this decremented index. The selection lands on the row above, or stays
                // on row 0.
                if ((int)Session["TaskCurrentIndex"] > 0)
                {
                    Session["TaskCurrentIndex"] = (int)Session["TaskCurrentIndex"] - 1;
                }
                PositionFilterGridViewTask();
                FilterGridViewTask();
            }
        }
        #endregion

        #region DeleteAllTask
        private void DeleteAllTask()
        {
            // Empty filter boxes become "%" for the filtered delete. Non-empty boxes are passed as
            // typed.
            string strProjectCode = "%";
            string strLunchLabel = "%";
            string strTaskLabel = "%";
            string strOtherCode = "%";

            if (TxtFilterProjectCode.Text != "")
            {
                strProjectCode = TxtFilterProjectCode.Text;
            }
            if (TxtFilterLaunchCode.Text != "")
            {
                strLunchLabel = TxtFilterLaunchCode.Text;
            }
            if (TxtFilterTaskLabel.Text != "")
            {
                strTaskLabel = TxtFilterTaskLabel.Text;
            }
            if (TxtFilterOtherCode.Text != "")
            {
                strOtherCode = TxtFilterOtherCode.Text;
            }

            if (TxtFilterOriginalLastUpdate.Text != "")
            {
                // The filtered delete takes no date: the tasks the date filter lists go one by one.
                foreach (Objects.Interfaces.Task objTask in CurrentViewList)
                {
                    BLL.InterfaceManager.TaskDelete("OtherCode", objTask);
                }
            }
            else
            {
                // The filtered delete takes its patterns in the order label, task label, project,
                // other code.
                BLL.InterfaceManager.TaskDelete("FilteredList", strLunchLabel, strTaskLabel, strProjectCode, strOtherCode);
            }
            // Reloads and refilters in the same order as the first load, so the grid shows what
            // remains.
            InitializeSessionTaskList();
            PositionFilterGridViewTask();
            FilterGridViewTask();
        }
        #endregion

        #region Row_Deleting
        /// <summary>
        /// Suppression d'une ligne grid view.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            // Only clicks within the top-left 15 by 15 pixels of the image start a delete. Clicks
            // elsewhere on the button do nothing.
            Anthem.ImageButton lnkDelete = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15)
            {
                if (lnkDelete != null)
                {
                    // The button's CommandArgument is parsed as a row index and selected first.
                    // This stores Session["TaskCurrentIndex"] for both the lookup here and
                    // DeleteTask after confirmation.
                    InitializeSessionTask(Convert.ToInt32(lnkDelete.CommandArgument));
                    int index = Objects.Commun.Commun.GetIndex(GVTask, (int)Session["TaskCurrentIndex"]);

                    if (CurrentViewList.Count > index)
                    {
                        Objects.Interfaces.Task objTask = new Objects.Interfaces.Task();
                        objTask = CurrentViewList[index];

                        BLL.Delegate del = new BLL.Delegate(DeleteTask);

                        // The message's "#1" placeholder shows task label, project and other code
                        // joined by "/". DeleteTask runs only if the user confirms.
                        BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", objTask.TaskLabel + "/" + objTask.ProjectCode + "/" + objTask.OtherCode), del);
                    }
                }
            }
        }
        #endregion

        #region FillGridViewTask
        /// <summary>
        /// bind and fill GridView N2.
        /// </summary>
        public void FillGridViewTask()
        {
            // Binds first so PageCount and Rows.Count reflect the new list before
            // InitializeSessionTask checks them. SetNewIndexs then moves the stored row and page
            // to wherever the selected task now sits.
            BindData();
            SetNewIndexs();
            InitializeSessionTask((int)Session["TaskCurrentIndex"]);
            // Grid width, filter panel and date box width are adjusted through ShowScroll with a
            // row threshold of 10.
            Objects.Commun.Commun.ShowScroll(GVTask, System.Web.UI.WebControls.Unit.Pixel(972), PnlFilter, TxtFilterOriginalLastUpdate, System.Web.UI.WebControls.Unit.Pixel(150), 10);
            FillLblCurrentItem();
        }
        #endregion

        #region FillLblCurrentItem
        /// <summary>
        /// Remplit le Label pages & index.
        /// </summary>
        private void FillLblCurrentItem()
        {
            // The position shown is the GetIndex result plus 1, out of the whole filtered count. A
            // GetIndex of 23 in a list of 40 shows "23 + 1 = 24 / 40". An empty grid shows "0 /
            // 0".
            if (GVTask.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + ((Objects.Commun.Commun.GetIndex(GVTask, GVTask.SelectedIndex) + 1).ToString()) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + "0" + " / " + "0" + " ";
            }
            // Same page status rule as FillPageGrid: 1-based when rows exist, raw PageIndex
            // otherwise.
            if (GVTask.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVTask.PageIndex.ToString() + " / " + GVTask.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVTask.PageIndex + 1) .ToString() + " / " + GVTask.PageCount.ToString();
            }
        }
        #endregion

        #region PrdicateKey
        /// <summary>
        /// Renvoie l'objet place grace a la cle.
        /// </summary>
        /// <param name="objTask"></param>
        private bool PrdicateKey(Objects.Interfaces.Task objTask)
        {
            // Matches a task only when all four session key codes equal its fields, which
            // identifies the selected task across refilters and sorts.
            if (objTask.ProjectCode == ProjectCode 
                && objTask.LunchCode == LunchCode 
                && objTask.TaskCode == TaskCode
                && objTask.OtherCode == OtherCode)
            {
                return true;
            }
            return false;
        }
        #endregion

        #region SetNewIndexs
        /// <summary>
        /// Determine les nouvelles attribution des index sur la nouvelle liste 
        /// a partir de la position de l'enregistrement courant.
        /// </summary>
        public void SetNewIndexs()
        {
            // Splits the absolute position of the selected task into row and page. With PageSize
            // 10, position 23 gives row 3 on page 2. When the task is gone (-1), both session
            // indexes are left unchanged.
            int ind = CurrentViewList.FindIndex(PrdicateKey);
            if (ind != -1)
            {
                Session["TaskCurrentIndex"] = ind % GVTask.PageSize;
                Session["TaskCurrentPageIndex"] = ind / GVTask.PageSize;
            }

        }
        #endregion

        #region SortData
        private void SortData()
        {
            // The TaskCollection comparer is built from the saved direction name and sort column.
            // List.Sort reorders CurrentViewList in place.
            CurrentViewList.Sort(new Objects.Interfaces.TaskCollection((((Objects.Interfaces.Task)Session["TaskFilter"]).SortDirection), ((Objects.Interfaces.Task)Session["TaskFilter"]).SortColumn));

        }
        #endregion

        #region GVTask_Sorting
        /// <summary>
        /// The direction toggles on every header click, whatever the column. Clicking a new column
        /// right after an ascending sort therefore sorts it descending. Directions are stored as
        /// the enum names "Ascending" and "Descending".
        /// </summary>
        protected void GVTask_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
        {
            //In sorting GridviewTask, if it's ascending then change it to discending then change it to ascending....                  
            if (((Objects.Interfaces.Task)Session["TaskFilter"]).SortDirection == System.Web.UI.WebControls.SortDirection.Ascending.ToString())
            {
                ((Objects.Interfaces.Task)Session["TaskFilter"]).SortDirection = System.Web.UI.WebControls.SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Interfaces.Task)Session["TaskFilter"]).SortDirection = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
            }
            ((Objects.Interfaces.Task)Session["TaskFilter"]).SortColumn = e.SortExpression;

            // After sorting and binding, SetNewIndexs and InitializeSessionTask keep the same task
            // selected on whatever page it moved to.
            SortData();

            BindData();
            SetNewIndexs();
            InitializeSessionTask((int)Session["TaskCurrentIndex"]);
        } 
        #endregion


    }
    #endregion

}
