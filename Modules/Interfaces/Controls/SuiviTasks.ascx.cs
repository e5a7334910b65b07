/*
 * Shows, for the interface module, either a grid of planning tasks or a grid of data errors,
 * chosen by a radio list, with filter boxes, column sorting, page and row navigation, export and a
 * batch activity checkbox. For each grid the full list is loaded from the BLL into session,
 * narrowed by the filter boxes into a session view list, sorted in place and bound. The selected
 * row's keys are then copied back into session-backed properties, so the selection can be found
 * again after sorting or refiltering. Paging and row buttons only change session page and row
 * indexes, then rebind through the same selection methods. Several session entries, including the
 * two filter objects, the current page and row indexes and SitePath, must already hold values of
 * the expected type before these paths run. As a web part the control consumes a project code and
 * provides itself through IPartageInterfaceInformationSuivie.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;

namespace Modules.Interfaces.Controls
{
    public partial class Modules_Interfaces_Controls_SuiviTasks : System.Web.UI.UserControl, Objects.Interfaces.IPartageInterfaceInformationSuivie
    {
        #region Controls
        /// <summary>
        /// Enabled only when InitializeGlobalisation finds an UPDATE authorization; its
        /// CheckedChanged handler writes the batch activity flag.
        /// </summary>
        protected Anthem.CheckBox ChkLunchActivity;
        /// <summary>
        /// Caption and value label pairs for the batch: captions come from resources in
        /// InitializeGlobalisation, and the Data labels receive the batch values in FillLunchInfo.
        /// </summary>
        protected System.Web.UI.WebControls.Label LblTransfertDate;
        protected System.Web.UI.WebControls.Label LblDataTransfertDate;
        protected System.Web.UI.WebControls.Label LblLunch;
        protected System.Web.UI.WebControls.Label LblDataLunch;
        protected System.Web.UI.WebControls.Label LblReturn;
        protected System.Web.UI.WebControls.Label LblDataReturn;
        protected Anthem.Panel PnlExecutionTasks;
        protected Anthem.ImageButton ImgBtnExport;
        /// <summary>
        /// The page buttons (Debut, PrevPage, NextPage, Fin) move whole pages, while ImgBtnPrés and
        /// ImgBtnSuiv step the selected row within the current page; each acts on whichever grid's
        /// panel is visible.
        /// </summary>
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        /// <summary>
        /// Shared by both grids: whichever fill method ran last writes its "Page : x / y" text
        /// here.
        /// </summary>
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        /// <summary>
        /// Shared item counter written as "current / total" by FillLblCurrentItem or
        /// FillLblCurrentItemDataErrors.
        /// </summary>
        protected Anthem.Label LblNbrItem;
        /// <summary>
        /// Its selected value drives ShowPanel: "TASK" shows the tasks grid and "ERROR" the data
        /// errors grid. InitializeGlobalisation captions items 0 and 1, so at least two items must
        /// exist.
        /// </summary>
        protected Anthem.RadioButtonList RbtType;
        protected Anthem.ImageButton ImgBtnExec;
        protected skmMenu.Menu MnuTasks;
        protected Anthem.Panel PnlPlanificationsTasksMenu;
        /// <summary>
        /// Its text is compared with and saved as Task.LunchLabel, matching column 0 of GVTask.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterLaunchCode;
        protected Anthem.ImageButton ImgBtnFilter0;
        protected AnthemExtensions.FilterTextBox TxtFilterTaskLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterProjectCode;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterOtherCode;
        protected Anthem.ImageButton ImgBtnFilter3;
        /// <summary>
        /// Date filter: prepared by TextBoxFilterDate on first load and compared through
        /// IsEqualsDate against the short date text. PositionFilterGridViewTask does not restore
        /// it.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterOriginalLastUpdate;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected Anthem.Panel PnlFilter;
        /// <summary>
        /// Bound to CurrentViewList; its data keys must include ProjectCode, OtherCode, TaskCode
        /// and LunchCode, which InitializeSessionTask reads from the selected row.
        /// </summary>
        protected AnthemExtensions.GridView GVTask;
        protected Anthem.Panel PnlPlanificationTasks;
        /// <summary>
        /// The three error filters map to DataError.ErrorLabel, ErrorCount (compared as a number
        /// and exported as Int) and Request, in that order.
        /// </summary>
        protected AnthemExtensions.FilterTextBox TxtFilterErrorLabel;
        protected Anthem.ImageButton ImgBtnFilter10;
        protected AnthemExtensions.FilterTextBox TxtFilterErrorCount;
        protected Anthem.ImageButton ImgBtnFilter11;
        protected AnthemExtensions.FilterTextBox TxtFilterRequestg;
        protected Anthem.ImageButton ImgBtnFilter12;
        protected Anthem.Panel PnlFilterDataErrors;
        /// <summary>
        /// Bound to CurrentViewListError; the Request and ErrorLabel data keys are read from its
        /// selected row.
        /// </summary>
        protected AnthemExtensions.GridView GVDataErrors;
        protected Anthem.Panel PnlDataErrors;
        /// <summary>
        /// Typed view of the request's profile: its Culture is passed to the BLL lookups, and its
        /// Theme to row styling and export rows.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #endregion
        #region Properties

        /// <summary>
        /// Filtered and sorted task list the grid pages through, kept in session. The getter never
        /// returns null: a missing entry is replaced by a stored empty list, and that same stored
        /// instance is returned, so later in-place Sort calls change the session copy directly.
        /// </summary>
        public List<Objects.Interfaces.Task> CurrentViewList
        {
            get
            {
                if (Session["SuivieTaskCurrentViewList"] != null)
                {
                    return (List<Objects.Interfaces.Task>)Session["SuivieTaskCurrentViewList"];
                }
                else
                {
                    Session["SuivieTaskCurrentViewList"] = new List<Objects.Interfaces.Task>();
                    return (List<Objects.Interfaces.Task>)Session["SuivieTaskCurrentViewList"];
                }
            }
            set
            {
                // Replaces the session reference; FilterGridViewTask assigns a fresh FindAll
                // result here on each filter pass.
                Session["SuivieTaskCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the current view list error.
        /// </summary>
        /// <value>The current view list error.</value>
        public List<Objects.Interfaces.DataError> CurrentViewListError
        {
            get
            {
                // Same lazy pattern as CurrentViewList, so CurrentViewListError.Count in the item
                // label reads 0 instead of failing when nothing was stored yet.
                if (Session["TaskDataErrorCurrentViewList"] != null)
                {
                    return (List<Objects.Interfaces.DataError>)Session["TaskDataErrorCurrentViewList"];
                }
                else
                {
                    Session["TaskDataErrorCurrentViewList"] = new List<Objects.Interfaces.DataError>();
                    return (List<Objects.Interfaces.DataError>)Session["TaskDataErrorCurrentViewList"];
                }
            }
            set
            {
                Session["TaskDataErrorCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Session-backed key of the selected data error, paired with Request by PrdicateKey to
        /// find that error again after sorting. An absent entry reads as an empty string, as with
        /// the other string properties below.
        /// </summary>
        public string ErrorLabel
        {
            get
            {
                if (Session["C_ErrorLabel"] != null)
                {
                    return Session["C_ErrorLabel"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_ErrorLabel"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the request.
        /// </summary>
        /// <value>The request.</value>
        public string Request
        {
            get
            {
                if (Session["C_Request"] != null)
                {
                    return Session["C_Request"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_Request"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the type.
        /// </summary>
        /// <value>The type.</value>
        public string Type
        {
            get
            {
                // Holds the radio list's selected value, copied on first load, on project change
                // and on radio change; ShowPanel itself reads the radio list directly.
                if (Session["C_Type"] != null)
                {
                    return Session["C_Type"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_Type"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the project code.
        /// </summary>
        /// <value>The project code.</value>
        public string ProjectCode
        {
            get
            {
                // Serves two uses: Consommation compares it with the provider's project code, and
                // InitializeSessionTask overwrites it with the selected row's ProjectCode, or with
                // an empty string when nothing is selected. GetTitle also prefixes export titles
                // with it.
                if (Session["C_ProjectCode"] != null)
                {
                    return Session["C_ProjectCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the executiuon code.
        /// </summary>
        /// <value>The lunch code.</value>
        public string LunchCode
        {
            get
            {
                // One of the four keys, with ProjectCode, OtherCode and TaskCode, that PrdicateKey
                // uses to find the selected task in CurrentViewList again.
                if (Session["C_LunchCode"] != null)
                {
                    return Session["C_LunchCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["C_LunchCode"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the other code.
        /// </summary>
        /// <value>The other code.</value>
        public string OtherCode
        {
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
            set
            {
                Session["C_OtherCode"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the task code.
        /// </summary>
        /// <value>The task code.</value>
        public string TaskCode
        {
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
            set
            {
                Session["C_TaskCode"] = value;
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether this instance is authorized.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance is authorized; otherwise, <c>false</c>.
        /// </value>
        public bool IsAuthorized
        {
            get
            {
                // False when the entry is absent, otherwise Convert.ToBoolean of the stored value.
                // In this class only InitializeGlobalisation sets it, and
                // ChkActivityFlag_OnCheckedChanged writes nothing while it is false.
                return Session["C_IsAuthorized"] != null && Convert.ToBoolean(Session["C_IsAuthorized"]);
            }
            set
            {
                Session["C_IsAuthorized"] = value;
            }
        }

        #endregion

        #region Connections

        /// <summary>
        /// Handles the connection
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Interfaces.IPartageInterfaceProjectCode c)
        {
            // Everything below is skipped when the provider's code equals the stored one. Example:
            // with "" stored and "P1" supplied, the branch runs and stores "P1"; a later call with
            // "P1" does nothing.
            if (ProjectCode != c.ProjectCode)
            {
                Type = RbtType.SelectedValue;

                ProjectCode = c.ProjectCode;

                // Reapplies captions, recomputes IsAuthorized and rebinds both grids.
                InitializeGlobalisation();

                // The page size comes from the parameter with code "03" and is shared by both
                // grids. Convert.ToInt32 throws on non-numeric text, and the value must be at
                // least 1, because SetNewIndexs divides by it.
                GVTask.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                GVDataErrors.PageSize = GVTask.PageSize;

                FillMenu();

                // ShowPanel reloads the visible list from the BLL and reapplies the saved filter;
                // FillLunchInfo is not called on this path.
                ShowPanel();
            }
        }

        /// <summary>
        /// Connections the provider.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Interfaces.IPartageInterfaceInformationSuivie IPartageInterfaceInformationSuivie()
        {
            // Connected consumers receive this control itself, so they read its session-backed
            // properties at the time they use them.
            return this;
        }

        #endregion

        /// <summary>
        /// Handles the Load event of the Page control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every request, postbacks included, before the first-load branch.
            AddSabierToControls();

            // First-load setup, in a fixed order: ShowPanel binds the grids, so the captions from
            // InitializeGlobalisation and the page size must be set before it.
            if (!IsPostBack)
            {
                Objects.Commun.Commun.TextBoxFilterDate(TxtFilterOriginalLastUpdate);
                Type = RbtType.SelectedValue;

                InitializeGlobalisation();

                GVTask.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                GVDataErrors.PageSize = GVTask.PageSize;
                
                FillMenu();

                // FillLunchInfo runs only here, so the batch labels are filled once per first
                // load.
                FillLunchInfo();

                ShowPanel();
            }
        }

        /// <summary>
        /// Fills the menu.
        /// </summary>
        private void FillMenu()
        {
            // Cleared first because FillMenu runs on first load and on every project change;
            // without this, items would pile up.
            MnuTasks.Items.Clear();

            Objects.Commun.Commun.SetStyleMnuCmd(MnuTasks);

            // Adds a single item with empty text and command. Its image path is built from
            // Session["SitePath"], which must be set, or ToString throws.
            MnuTasks.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

            // Marks the menu panel for re-render after an Anthem callback, so the rebuilt menu
            // reaches the browser.
            PnlPlanificationsTasksMenu.UpdateAfterCallBack = true;
        }

        #region Sabier

        /// <summary>
        /// Sabiers the add to controls.
        /// </summary>
        private void AddSabierToControls()
        {
            // Applied to the export, row-step, paging and refresh buttons; the filter buttons are
            // not included.
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnExec);
        }

        #endregion

        /// <summary>
        /// Initializes the globalisation.
        /// </summary>
        private void InitializeGlobalisation()
        {
            //Images
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // Captions end in " : " so each caption and its value label read as "caption : value".
            LblTransfertDate.Text = Resources.Interfaces.LblLastTransfer + " : ";
            LblLunch.Text = Resources.Interfaces.LblLastExecution + " : ";
            ChkLunchActivity.Text = Resources.Interfaces.LblAcitivity;
            ImgBtnExec.ToolTip = Resources.Interfaces.LblRefresh + " : ";

            //GV
            GVTask.Columns[0].HeaderText = Resources.Interfaces.LblLunchLabel;
            // Columns 0 to 4 must exist in GVTask, or an ArgumentOutOfRangeException is thrown.
            // LstFilter reuses these header texts as export filter names, so changing a caption
            // also changes the export.
            GVTask.Columns[1].HeaderText = Resources.Interfaces.LblTaskType;
            GVTask.Columns[2].HeaderText = Resources.Interfaces.LblProject;
            GVTask.Columns[3].HeaderText = Resources.Interfaces.LblOtherCode;
            GVTask.Columns[4].HeaderText = Resources.Interfaces.LblOriginalLastUpdate;

            // Column 1 of GVDataErrors gets no caption here; columns 2 to 4 provide the export
            // filter names used in LstFilter.
            GVDataErrors.Columns[0].HeaderText = Resources.Interfaces.LblError;
            GVDataErrors.Columns[2].HeaderText = Resources.Interfaces.LblErrorLAbel;
            GVDataErrors.Columns[3].HeaderText = Resources.Interfaces.LblWarning;
            GVDataErrors.Columns[4].HeaderText = Resources.Interfaces.LblRequest;

            // Item 0 is captioned as data errors and item 1 as tasks; ShowPanel switches on the
            // item values, not on this order.
            RbtType.Items[0].Text = Resources.Interfaces.LblDataErrors;
            RbtType.Items[1].Text = Resources.Interfaces.LblTasks;

            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter10.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter11.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter12.ToolTip = Resources.Commun.LblFilter;


            //Verifier que l'utilisateur pour le traitement a les habilitations voulues
            IsAuthorized = false;

            List<Objects.Users.TreatmentAuthorization> lstTreatAuth = new List<Objects.Users.TreatmentAuthorization>();
            // The lookup uses the logged-in user name, the ACTIONTREAT constant and the profile
            // culture.
            lstTreatAuth = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name,
                    Objects.Commun.Commun.ACTIONTREAT, Profile.Culture);

            // IsAuthorized was reset to false above and turns true when any returned authorization
            // has code "UPDATE". An empty list, or one without that code, leaves it false;
            // duplicates change nothing.
            foreach (Objects.Users.TreatmentAuthorization objData in lstTreatAuth)
            {
                if (objData.AuthorizationCode == "UPDATE")
                {
                    IsAuthorized = true;
                }
            }

            // Rebinds both grids with whatever DataSource each currently holds; ShowPanel assigns
            // the filtered lists later.
            GVTask.DataBind();
            GVDataErrors.DataBind();

            // Disabling the checkbox acts only in the browser; ChkActivityFlag_OnCheckedChanged
            // checks IsAuthorized again on the server.
            ChkLunchActivity.Enabled = IsAuthorized;

            // Re-renders the checkbox after Anthem callbacks so its enabled state stays current in
            // the browser.
            ChkLunchActivity.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnExport control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            List<Objects.Editions.EditionData> LstData;
            List<Objects.Editions.EditionFilter> LstFilters;

            // The visible panel decides what is exported. Tasks export the whole CurrentViewList,
            // every filtered page and not only the one shown, with the TaskList report; data
            // errors export CurrentViewListError with the DataErrorsList report.
            if (PnlPlanificationTasks.Visible == true)
            {
                LstData = ListEdition(CurrentViewList);
                LstFilters = LstFilter();
                // Arguments are evaluated left to right, so GetFileName clears the user's
                // temporary files before InitDataExport runs. The export is initialised even for
                // an empty list; only the popup is skipped.
                Objects.Editions.Edition.InitDataExport(GetTitle(), LstData, LstFilters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
                // The grid instance is stored in session under "GridView" before the popup is
                // opened.
                Session["GridView"] = GVTask;
                if (LstData.Count != 0)
                {
                    // Opens ExportOption.aspx in a fixed-size popup by queuing script that Anthem
                    // evaluates in the browser after the callback.
                    Anthem.Manager.AddScriptForClientSideEval(
                            string.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() +
                                          "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                }
                else
                {
                    // An empty list shows the no-data message instead of the popup.
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
                }
            }
            else
            {
                // Same steps as the task branch, using the data error list, its filters and its
                // grid.
                List<Objects.Editions.EditionData> ListData = ListEditionDataError(CurrentViewListError);
                List<Objects.Editions.EditionFilter> lstFilter = LstFilter();
                Objects.Editions.Edition.InitDataExport(GetTitle(), ListData, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
                Session["GridView"] = GVDataErrors;
                if (ListData.Count != 0)
                {
                    Anthem.Manager.AddScriptForClientSideEval(
                            string.Format("gobjWin=window.open('/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() +
                                          "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                }
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
                }
            }
        }

        /// <summary>
        /// Gets the name of the file.
        /// </summary>
        private string GetFileName()
        {
            // Clears the user's temporary files as a side effect, then builds "user_suffix", where
            // the suffix is the page title after the last colon and one more character. Example:
            // "Interfaces : Suivi" has its last ':' at index 11, so Substring(13) gives "Suivi",
            // and user u1 gets "u1_Suivi". With no colon, LastIndexOf returns -1 and the title is
            // taken from index 1.
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Gets the path.
        /// </summary>
        private string GetPath()
        {
            string lblpath = "";
            // Maps the site-relative report path to a physical path; the report follows the
            // visible panel, like the data built in ImgBtnExport_Click.
            if (PnlPlanificationTasks.Visible == true)
            {
                lblpath = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Interfaces/TaskList.rpt");
            }
            else
            {
                lblpath = System.Web.HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Interfaces/DataErrorsList.rpt");
            }

            return lblpath;
        }

        /// <summary>
        /// Gets the title.
        /// </summary>
        private string GetTitle()
        {
            string lblTitle = "";

            // Task titles take their label from the reference entry for key PLANIFICATIONTASKTREAT
            // + "01" in the profile culture; error titles use the resource caption. Both are
            // prefixed with ProjectCode and " : ".
            if (PnlPlanificationTasks.Visible == true)
            {
                string keyCode = Objects.Commun.Commun.PLANIFICATIONTASKTREAT + "01";
                lblTitle = ProjectCode + " : " + BLL.CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
            }
            else
            {
                lblTitle = ProjectCode + " : " + Resources.Interfaces.LblDataErrors;
            }

            return lblTitle;
        }

        /// <summary>
        /// LStFilters this instance.
        /// </summary>
        private List<Objects.Editions.EditionFilter> LstFilter()
        {
            List<Objects.Editions.EditionFilter> lstFilter = new List<Objects.Editions.EditionFilter>();

            // Each filter pairs a grid column caption with the text of the matching filter box,
            // taken as it is, empty boxes included. The date and error-count entries carry an
            // explicit Date or Int export type; the others use the constructor's default.
            if (PnlPlanificationTasks.Visible == true)
            {
                lstFilter.Add(new Objects.Editions.EditionFilter(GVTask.Columns[0].HeaderText, TxtFilterLaunchCode.Text));
                lstFilter.Add(new Objects.Editions.EditionFilter(GVTask.Columns[1].HeaderText, TxtFilterTaskLabel.Text));
                lstFilter.Add(new Objects.Editions.EditionFilter(GVTask.Columns[2].HeaderText, TxtFilterProjectCode.Text));
                lstFilter.Add(new Objects.Editions.EditionFilter(GVTask.Columns[3].HeaderText, TxtFilterOtherCode.Text));
                lstFilter.Add(new Objects.Editions.EditionFilter(GVTask.Columns[4].HeaderText, TxtFilterOriginalLastUpdate.Text, Objects.Editions.ExportDataType.Date));
            }
            else
            {
                lstFilter.Add(new Objects.Editions.EditionFilter(GVDataErrors.Columns[2].HeaderText, TxtFilterErrorLabel.Text));
                lstFilter.Add(new Objects.Editions.EditionFilter(GVDataErrors.Columns[3].HeaderText, TxtFilterErrorCount.Text, Objects.Editions.ExportDataType.Int));
                lstFilter.Add(new Objects.Editions.EditionFilter(GVDataErrors.Columns[4].HeaderText, TxtFilterRequestg.Text));
            }


            return lstFilter;
        }

        /// <summary>
        /// ListEdition this instance.
        /// </summary>
        public List<Objects.Editions.EditionData> ListEdition(List<Objects.Interfaces.Task> lstData)
        {
            List<Objects.Editions.EditionData> ListData = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData LD;

            // One EditionData per task, in list order. Fields 1 to 5 follow GVTask columns 0 to 4,
            // and field 10 carries the profile theme on every row.
            foreach (Objects.Interfaces.Task Ob in lstData)
            {
                LD = new Objects.Editions.EditionData();
                LD.DataField1 = Ob.LunchLabel;
                LD.DataField2 = Ob.TaskLabel;
                LD.DataField3 = Ob.ProjectCode;
                LD.DataField4 = Ob.OtherCode;
                // The date becomes text through ToString, so its format follows the current thread
                // culture.
                LD.DataField5 = Ob.OriginalLastUpdate.ToString();
                LD.DataField10 = Profile.Theme;

                ListData.Add(LD);
            }
            return ListData;
        }

        /// <summary>
        /// Lists the edition data error.
        /// </summary>
        public List<Objects.Editions.EditionData> ListEditionDataError(List<Objects.Interfaces.DataError> lstData)
        {
            List<Objects.Editions.EditionData> ListData = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData LD;

            // Fields 1 to 3 follow the error filter order (label, count, request); field 4 holds
            // the error flag as text and field 10 the profile theme. An empty input gives an empty
            // result, which ImgBtnExport_Click turns into the no-data message.
            foreach (Objects.Interfaces.DataError Ob in lstData)
            {
                LD = new Objects.Editions.EditionData();
                LD.DataField1 = Ob.ErrorLabel;
                LD.DataField2 = Ob.ErrorCount.ToString();
                LD.DataField3 = Ob.Request;
                LD.DataField4 = Ob.ErrorFlag.ToString();
                LD.DataField10 = Profile.Theme;

                ListData.Add(LD);
            }

            return ListData;
        }

        /// <summary>
        /// Gets the filter label.
        /// </summary>
        private string GetFilterLabel()
        {
            // Always returns an empty string, so InitDataExport receives no summary label; the
            // per-column filters travel in LstFilter instead.
            return "";
        }

        /// <summary>
        /// GetFilterLabelForPDF
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            // Always returns an empty string as well.
            return "";

        }

        /// <summary>
        /// Handles the SelectedIndexChanged event of the RbtType control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        protected void RbtType_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Stores the new choice and rebuilds the matching panel, which reloads the full list
            // from the BLL on each switch.
            Type = RbtType.SelectedValue;
            ShowPanel();
        }

        /// <summary>
        /// Shows the panel.
        /// </summary>
        private void ShowPanel()
        {
            // Values other than "TASK" and "ERROR" leave both panels and lists untouched. Each
            // case loads the full list into session, puts the saved filter back into the boxes,
            // then filters, sorts and binds from those boxes, so a filter applied earlier survives
            // a panel switch.
            switch (RbtType.SelectedValue)
            {
                case "TASK":
                    PnlPlanificationTasks.Visible = true;
                    PnlDataErrors.Visible = false;
                    InitializeSessionSuivieTaskList();
                    PositionFilterGridViewTask();
                    FilterGridViewTask();
                    break;
                case "ERROR":
                    PnlPlanificationTasks.Visible = false;
                    PnlDataErrors.Visible = true;
                    InitializeSessionDataErrorsList();
                    PositionFilterGridViewDataErrors();
                    FilterGridViewDataError();
                    break;
            }

            // Both panels are flagged for re-render, so the visibility change reaches the browser
            // after an Anthem callback.
            PnlPlanificationTasks.UpdateAfterCallBack = true;
            PnlDataErrors.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnPrevPage control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (PnlPlanificationTasks.Visible == true)
            {
                // Page indexes are zero-based ints in session, and the cast throws if the entry is
                // missing. On the first page nothing happens.
                if ((int)Session["SuivieTaskCurrentPageIndex"] != 0)
                {
                    Session["SuivieTaskCurrentPageIndex"] = (int)Session["SuivieTaskCurrentPageIndex"] - 1;
                    // FillPageGrid selects the first row of the new page and refreshes the labels.
                    FillPageGrid();
                }
            }
            else if (PnlDataErrors.Visible == true)
            {
                if ((int)Session["DataErrorCurrentPageIndex"] != 0)
                {
                    Session["DataErrorCurrentPageIndex"] = (int)Session["DataErrorCurrentPageIndex"] - 1;
                    FillPageGridDataErrors();
                }
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnNextPage control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (PnlPlanificationTasks.Visible == true)
            {
                // Stops on the last page, PageCount - 1. With no pages that limit is -1, so the
                // index still goes up; InitializeSessionTask then finds it not below PageCount and
                // writes the grid's own PageIndex back to session.
                if ((int)Session["SuivieTaskCurrentPageIndex"] != GVTask.PageCount - 1)
                {
                    Session["SuivieTaskCurrentPageIndex"] = (int)Session["SuivieTaskCurrentPageIndex"] + 1;
                    FillPageGrid();
                }
            }
            else if (PnlDataErrors.Visible == true)
            {
                if ((int)Session["DataErrorCurrentPageIndex"] != GVDataErrors.PageCount - 1)
                {
                    Session["DataErrorCurrentPageIndex"] = (int)Session["DataErrorCurrentPageIndex"] + 1;
                    FillPageGridDataErrors();
                }
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnDebut control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (PnlPlanificationTasks.Visible == true)
            {
                // Jumps to page 0 without checking the current page, so it always rebinds.
                Session["SuivieTaskCurrentPageIndex"] = 0;
                FillPageGrid();
            }
            else if (PnlDataErrors.Visible == true)
            {
                Session["DataErrorCurrentPageIndex"] = 0;
                FillPageGridDataErrors();
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnPrés control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (PnlPlanificationTasks.Visible == true)
            {
                // Steps the selection up one row within the current page. Nothing happens on the
                // first row or when no row is selected (-1), and it never crosses to the previous
                // page.
                if (GVTask.SelectedIndex != 0 && GVTask.SelectedIndex != -1)
                {
                    InitializeSessionTask(GVTask.SelectedIndex - 1);
                }
            }
            else if (PnlDataErrors.Visible == true)
            {
                if (GVDataErrors.SelectedIndex != 0 && GVDataErrors.SelectedIndex != -1)
                {
                    InitializeSessionDataErrors(GVDataErrors.SelectedIndex - 1);
                }
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnSuiv control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (PnlPlanificationTasks.Visible == true)
            {
                // Steps the selection down one row within the page and stops on the last row. With
                // no rows, Rows.Count - 1 is -1, equal to the unselected index, so nothing
                // happens; with rows but no selection it moves to row 0.
                if (GVTask.SelectedIndex != GVTask.Rows.Count - 1)
                {
                    InitializeSessionTask(GVTask.SelectedIndex + 1);
                }
            }
            else if (PnlDataErrors.Visible == true)
            {
                if (GVDataErrors.SelectedIndex != GVDataErrors.Rows.Count - 1)
                {
                    InitializeSessionDataErrors(GVDataErrors.SelectedIndex + 1);
                }
            }
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnFin control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (PnlPlanificationTasks.Visible == true)
            {
                // The PageCount > 0 test keeps an empty grid from storing page -1. Example: 45
                // items at 10 per page give 5 pages, so the index becomes 4.
                if (GVTask.PageCount > 0 && (int)Session["SuivieTaskCurrentPageIndex"] != GVTask.PageCount - 1)
                {
                    Session["SuivieTaskCurrentPageIndex"] = GVTask.PageCount - 1;
                    FillPageGrid();
                }
            }
            else if (PnlDataErrors.Visible == true)
            {
                if (GVDataErrors.PageCount > 0 && (int)Session["DataErrorCurrentPageIndex"] != GVDataErrors.PageCount - 1)
                {
                    Session["DataErrorCurrentPageIndex"] = GVDataErrors.PageCount - 1;
                    FillPageGridDataErrors();
                }
            }
        }

        /// <summary>
        /// Fills the lunch info.
        /// </summary>
        private void FillLunchInfo()
        {
            Objects.Interfaces.Batch Batch = new Objects.Interfaces.Batch();
            // Reads the batch with launch code "01"; the empty argument and the profile culture
            // are passed to the BLL as they are.
            Batch = BLL.InterfaceManager.BatchGet("LunchCode", "01", "", Profile.Culture);

            // The checkbox reflects the stored activity flag.
            ChkLunchActivity.Checked = Batch.ActivityFlag;

            // The transfer-date value label shows LastExecution, and the lunch value label shows
            // LastUpdate, the field that ChkActivityFlag_OnCheckedChanged sets to the current
            // time.
            LblDataTransfertDate.Text = Batch.LastExecution.ToString();
            LblDataLunch.Text = Batch.LastUpdate.ToString();
            LblDataReturn.Text = Batch.ReturnLabel;
        }

        /// <summary>
        /// Chks the activity flag_ on CheckedChanged.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        protected void ChkActivityFlag_OnCheckedChanged(object sender, System.EventArgs e)
        {
            if (IsAuthorized == false)
            {
                // Server-side guard: even if a change arrives from the browser, nothing is written
                // without the UPDATE authorization.
                return;
            }

            Anthem.CheckBox ChkActivityFlag = (Anthem.CheckBox)sender;

            if (ChkActivityFlag != null)
            {
                Objects.Interfaces.Batch Batch = new Objects.Interfaces.Batch();
                // The batch is read again just before the update, so the fields not set here keep
                // their stored values.
                Batch = BLL.InterfaceManager.BatchGet("LunchCode", "01", "", Profile.Culture);

                if (ChkActivityFlag.Checked)
                {
                    // Checked maps to code "1", unchecked to "0".
                    Batch.ActivityFlagCode = "1";
                }
                else
                {
                    Batch.ActivityFlagCode = "0";
                }
                // The created and modified stamps both take the current time and user on each
                // change, and LastUpdate is set to the current time as well.
                Batch.CreatedDate = DateTime.Now;
                Batch.CreatedBy = Page.User.Identity.Name;
                Batch.ModifiedDate = DateTime.Now;
                Batch.ModifiedBy = Page.User.Identity.Name;
                Batch.LastUpdate = DateTime.Now;

                // The labels filled by FillLunchInfo are not refreshed in this handler, so the new
                // LastUpdate shows only after the next first-time load.
                BLL.InterfaceManager.BatchUpdate("ActivityFlagCode", Batch);
            }
        }

        /// <summary>
        /// Handles the menu built by FillMenu. "New" writes a script into the response that opens
        /// PlanificationTasksNew.aspx in a popup, passing ProjectCode URL-encoded so characters
        /// such as &amp; or spaces keep the query string intact. "Delete" and any other command do
        /// nothing.
        /// </summary>
        protected void MnuTasks_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "New":
                    Response.Write(
                            @"<body><script>gobjWin=window.open(""/" + Session["SitePath"].ToString() +
                            @"/Modules/Interfaces/WebUI/PlanificationTasksNew.aspx?ProjectCode=" + System.Web.HttpUtility.UrlEncode(ProjectCode) + @""",'PlanificationTasksNew','left=300,top=150,width=328,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case "Delete":
                    break;
            }
        }

        #region Gestion d'un item en Session

        /// <summary>
        /// Initializes the session task.
        /// </summary>
        /// <param name="value">The value.</param>
        private void InitializeSessionTask(int value)
        {
            // Out-of-range row indexes fall back to 0. Rows.Count is the row count of the page
            // bound before this call, so a stored row index can point past it. Example: asking for
            // row 7 while the grid holds 5 rows selects row 0.
            if (value >= GVTask.Rows.Count)
            {
				value = 0;
            }

			GVTask.SelectedIndex = value;
			// The chosen row is also stored, so FillGridViewTask and GVTask_Sorting can reselect
			// it later.
			Session["SuivieTaskCurrentIndex"] = value;

			// A stored page index below PageCount is applied to the grid; otherwise the stored
			// value is replaced by the grid's current page, so session and grid agree before
			// binding.
			if ((int)Session["SuivieTaskCurrentPageIndex"] < GVTask.PageCount)
			{
			    GVTask.PageIndex = (int) Session["SuivieTaskCurrentPageIndex"];
			}
            else
            {
                Session["SuivieTaskCurrentPageIndex"] = GVTask.PageIndex;
            }

            // Binding after setting SelectedIndex and PageIndex renders that page with that row
            // selected; SelectedDataKey is read only after this.
            BindData();

            // Copies the selected row's keys into the session properties, which PrdicateKey and
            // connected consumers read; with no selection all four are cleared.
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

        /// <summary>
        /// Initializes the session task list.
        /// </summary>
        private void InitializeSessionSuivieTaskList()
        {
			// Replaces the full task list in session with what the BLL returns for these fixed
			// arguments; FilterGridViewTask narrows that list afterwards.
			Session["SuivieTaskList"] = BLL.InterfaceManager.TaskList("ProjectCode", "" , "", "%", "", Profile.Culture);
        }

        /// <summary>
        /// Binds the data.
        /// </summary>
        public void BindData()
        {
            // Binds the grid directly to the session list, so the GridView cuts out the page from
            // PageIndex and PageSize. UpdateAfterCallBack makes Anthem send the new grid to the
            // browser.
            GVTask.DataSource = CurrentViewList;
            GVTask.DataBind();
            GVTask.UpdateAfterCallBack = true;
        }

        #endregion

        /// <summary>
        /// Deletes the task.
        /// </summary>
        private void DeleteTask()
        {
        }

        /// <summary>
        /// Handles the RowDataBound event of the GVTask control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewRowEventArgs"/> instance containing the event data.</param>
        protected void GVTask_RowDataBound(object sender, GridViewRowEventArgs e)
        {
        
            // Runs once for every row the grid creates, header and footer included, since no row
            // type is checked here; the helpers receive this control, the page and the profile
            // theme.
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        #region Filter

        /// <summary>
        /// Handles the Click event of the ImgBtnFilter1 control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Applies all task filter boxes at once, not only the one next to this button.
            FilterGridViewTask();
        }

        /// <summary>
        /// Handles the SelectedIndexChanging event of the GVTask control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewSelectEventArgs"/> instance containing the event data.</param>
        protected void GVTask_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // The new index is relative to the current page; InitializeSessionTask selects it,
            // rebinds, and updates the session keys and labels. The event is not cancelled.
            InitializeSessionTask(e.NewSelectedIndex);
        }

        /// <summary>
        /// Positions the filter grid view with command.
        /// </summary>
        private void PositionFilterGridViewTask()
        {
            // Session["SuivieTaskFilter"] must already hold a Task, or reading Flag throws a
            // NullReferenceException. When an earlier FilterGridViewTask has set Flag, the four
            // text filters are restored from it; otherwise they are cleared.
            if (((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).Flag == true)
            {
				TxtFilterLaunchCode.Text = ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).LunchLabel;
				TxtFilterTaskLabel.Text = ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).TaskLabel;
				TxtFilterProjectCode.Text = ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).ProjectCode;
				TxtFilterOtherCode.Text = ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).OtherCode;
            }
            else
            {
				TxtFilterLaunchCode.Text = "";
				TxtFilterTaskLabel.Text = "";
				TxtFilterProjectCode.Text = "";
				TxtFilterOtherCode.Text = "";
                
            }
        }

        /// <summary>
        /// Filters the grid view Task.
        /// </summary>
        private void FilterGridViewTask()
        {
            ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).Flag = true;
			((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).LunchLabel = TxtFilterLaunchCode.Text;
			((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).TaskLabel = TxtFilterTaskLabel.Text;
			((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).ProjectCode = TxtFilterProjectCode.Text;
			((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).OtherCode = TxtFilterOtherCode.Text;
			((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).OriginalLastUpdateLabel = TxtFilterOriginalLastUpdate.Text;

            // The filter values were saved above with Flag set, so PositionFilterGridViewTask can
            // restore them. FindAll builds a new list from the full session list, and that list
            // becomes CurrentViewList; it is then sorted in place and bound, in that order, so
            // paging sees the final ordering.
            CurrentViewList = ((List<Objects.Interfaces.Task>)Session["SuivieTaskList"])
                .FindAll(PrdicateFilter);

            SortData();
            FillGridViewTask();
        }

        /// <summary>
        /// Prdicates the filter.
        /// </summary>
        /// <param name="obj">The obj task.</param>
        bool PrdicateFilter(Objects.Interfaces.Task obj)
        {
            // A task is kept only when none of the five helper checks returns true; the first
            // check that returns true rejects it, and the rest are skipped. The helpers decide
            // what counts as a match, empty boxes included. The date is compared as
            // ToShortDateString text in the current culture.
            if (Objects.Commun.Commun.IsEquals(TxtFilterProjectCode, obj.ProjectCode))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterLaunchCode, obj.LunchLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterTaskLabel, obj.TaskLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterOtherCode, obj.OtherCode))
                return false;
            if (Objects.Commun.Commun.IsEqualsDate(TxtFilterOriginalLastUpdate, obj.OriginalLastUpdate.ToShortDateString()))
                return false;

            return true;
        }

        /// <summary>
        /// Fills the page grid.
        /// </summary>
        private void FillPageGrid()
        {
			// Selects row 0 of the page the paging handlers just stored in session.
			// InitializeSessionTask already calls FillLblCurrentItem, which writes this same page
			// text, so the label is set twice with the same value.
			InitializeSessionTask(0);

            if (GVTask.Rows.Count == 0)
            {
                // With no rows, the zero-based PageIndex is shown as it is; otherwise one is
                // added, so the first page reads "Page : 1 / n".
                LblStatus.Text = " Page : " + GVTask.PageIndex.ToString() + " / " + GVTask.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVTask.PageIndex + 1).ToString() + " / " + GVTask.PageCount.ToString();
            }

            FillLblCurrentItem();
        }

        /// <summary>
        /// Fills the grid view Task.
        /// </summary>
        public void FillGridViewTask()
        {
			// The order matters. Binding first gives the grid the new list's PageCount and rows;
			// SetNewIndexs then finds where the previously selected task now sits, and
			// InitializeSessionTask selects that row on that page. When the task is no longer
			// listed, the old stored indexes are kept and range-checked instead.
			BindData();
			SetNewIndexs();
			InitializeSessionTask((int)Session["SuivieTaskCurrentIndex"]);
			// Adjusts scrolling for the grid, the filter panel and the date box using the fixed
			// pixel widths and count given here.
			Objects.Commun.Commun.ShowScroll(GVTask, System.Web.UI.WebControls.Unit.Pixel(972), PnlFilter, TxtFilterOriginalLastUpdate, System.Web.UI.WebControls.Unit.Pixel(170), 10);

			FillLblCurrentItem();
        }

        /// <summary>
        /// Fills the lbl current item.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVTask.Rows.Count > 0)
            {
                // Shows "position / filtered total": GetIndex receives the grid and the selected
                // row, and one is added for display. Example: if the helper returns 12 and 40
                // tasks are listed, the label ends with "13 / 40".
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVTask, GVTask.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                // An empty page shows "0 / 0".
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            if (GVTask.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVTask.PageIndex.ToString() + " / " + GVTask.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVTask.PageIndex + 1).ToString() + " / " + GVTask.PageCount.ToString();
            }
        }
        #endregion

        #region Gestion des items en sessions filtrés
        /// <summary>
        /// Prdicates the key.
        /// </summary>
        /// <param name="objTask">The obj task.</param>
        bool PrdicateKey(Objects.Interfaces.Task objTask)
        {
            // Matches the task saved by InitializeSessionTask on all four key fields, using
            // ordinal string equality; FindIndex returns the first match when several tasks share
            // these keys.
            if (objTask.ProjectCode == ProjectCode && objTask.LunchCode == LunchCode && objTask.TaskCode == TaskCode && objTask.OtherCode == OtherCode)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Sets the new indexs.
        /// </summary>
        public void SetNewIndexs()
        {
            // Turns a position in the whole filtered list into a page and a row. Example: PageSize
            // 10 and position 23 give row 23 % 10 = 3 on page 23 / 10 = 2, the fourth row of the
            // third page. When the task is not found (-1), both stored indexes stay as they were.
            int pos = CurrentViewList.FindIndex(PrdicateKey);

            if (pos != -1)
            {
                Session["SuivieTaskCurrentIndex"] = (pos % GVTask.PageSize);
                Session["SuivieTaskCurrentPageIndex"] = (pos / GVTask.PageSize);
            }
        }
        /// <summary>
        /// Sorts the data.
        /// </summary>
        private void SortData()
        {
            // Sorts CurrentViewList in place with a comparer built from the direction and column
            // saved in the session filter; since the list is the session instance, the order
            // persists across requests.
            CurrentViewList.Sort(new Objects.Interfaces.TaskCollection(((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).SortDirection, ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).SortColumn));
        }
        #endregion

        /// <summary>
        /// Handles the Sorting event of the GVTask control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewSortEventArgs"/> instance containing the event data.</param>
        protected void GVTask_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The direction toggles on every click, whatever the column: a stored "Ascending"
            // becomes "Descending", and any other value, an unset one included, becomes
            // "Ascending". Clicking a new column after an ascending sort therefore sorts it
            // descending first.
            if (((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Objects.Interfaces.Task)Session["SuivieTaskFilter"]).SortColumn = e.SortExpression;

            // After sorting, the selected task is found again by key and reselected, so the
            // selection follows the item rather than staying on the same row number.
            SortData();
			BindData();
			SetNewIndexs();
			InitializeSessionTask((int)Session["SuivieTaskCurrentIndex"]);
        }

        #region Filter

        /// <summary>
        /// Handles the Click event of the ImgBtnFilter10 control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFilter10_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Applies all three error filter boxes at once.
            FilterGridViewDataError();
        }

        /// <summary>
        /// Initializes the session DataErrors.
        /// </summary>
        /// <param name="value">The value.</param>
        private void InitializeSessionDataErrors(int value)
        {
            // Same steps as InitializeSessionTask, for the error grid: fall back to row 0 when
            // past the bound rows, reconcile the stored page with PageCount, bind, then copy the
            // selected row's Request and ErrorLabel keys to session or clear them.
            if (value >= GVDataErrors.Rows.Count)
            {
                value = 0;
            }

            GVDataErrors.SelectedIndex = value;
            Session["DataErrorCurrentIndex"] = value;

            // Session["DataErrorCurrentPageIndex"] must already hold an int; the cast throws on a
            // missing entry.
            if ((int)Session["DataErrorCurrentPageIndex"] < GVDataErrors.PageCount)
            {
                GVDataErrors.PageIndex = (int)Session["DataErrorCurrentPageIndex"];
            }
            else
            {
                Session["DataErrorCurrentPageIndex"] = GVDataErrors.PageIndex;
            }

            BindDataErrors();

            if (GVDataErrors.SelectedDataKey != null)
            {
                Request = GVDataErrors.SelectedDataKey["Request"].ToString();
                ErrorLabel = GVDataErrors.SelectedDataKey["ErrorLabel"].ToString();
            }
            else
            {
                ErrorLabel = "";
                Request = "";
            }
            FillLblCurrentItemDataErrors();
        }

        /// <summary>
        /// Initializes the session DataErrors list.
        /// </summary>
        private void InitializeSessionDataErrorsList()
        {
            // Reloads the full error list with the "All" argument and the profile culture;
            // ImgBtnExec_Click calls it after the BLL refresh.
            Session["DataErrorList"] = BLL.InterfaceManager.DataErrorsList("All", Profile.Culture);
        }

        /// <summary>
        /// Binds the data errors.
        /// </summary>
        public void BindDataErrors()
        {
            // Same binding as BindData, for the error grid and CurrentViewListError.
            GVDataErrors.DataSource = CurrentViewListError;
            GVDataErrors.DataBind();
            GVDataErrors.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Fills the grid view DataErrors.
        /// </summary>
        public void FillGridViewDataError()
        {
            // Binds the filtered list, then reselects the stored row index on the stored page and
            // writes both labels. Here the selection is kept by row number, not found again by
            // key.
            BindDataErrors();
            InitializeSessionDataErrors((int)Session["DataErrorCurrentIndex"]);

            if (GVDataErrors.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVDataErrors.PageIndex.ToString() + " / " + GVDataErrors.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVDataErrors.PageIndex + 1).ToString() + " / " + GVDataErrors.PageCount.ToString();
            }

            FillLblCurrentItemDataErrors();
        }

        /// <summary>
        /// Handles the RowDataBound event of the GVDataErrors control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewRowEventArgs"/> instance containing the event data.</param>
        protected void GVDataErrors_RowDataBound(object sender, GridViewRowEventArgs e)
        {

            // Same row styling and image arguments as the task grid, applied to every row type.
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);

        }

        /// <summary>
        /// Handles the SelectedIndexChanging event of the GVDataErrors control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewSelectEventArgs"/> instance containing the event data.</param>
        protected void GVDataErrors_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Routes the new page-relative index through InitializeSessionDataErrors, so the keys
            // and labels follow the selection.
            InitializeSessionDataErrors(e.NewSelectedIndex);
        }

        /// <summary>
        /// Positions the filter grid view commun DataErrors.
        /// </summary>
        private void PositionFilterGridViewDataErrors()
        {
            // Session["DataErrorFilter"] must already hold a DataError. When its Flag is set, the
            // three boxes are restored, the count from the ErrorCountLabel text; otherwise they
            // are cleared.
            if (((Objects.Interfaces.DataError)Session["DataErrorFilter"]).Flag == true)
            {
                TxtFilterErrorLabel.Text = ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).ErrorLabel;
                TxtFilterErrorCount.Text = ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).ErrorCountLabel;
                TxtFilterRequestg.Text = ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).Request;
            }
            else
            {
                TxtFilterErrorLabel.Text = "";
                TxtFilterErrorCount.Text = "";
                TxtFilterRequestg.Text = "";
            }
        }

        /// <summary>
        /// Filters the grid view commun DataErrors.
        /// </summary>
        private void FilterGridViewDataError()
        {
            ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).Flag = true;
            ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).ErrorLabel = TxtFilterErrorLabel.Text;
            ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).ErrorCountLabel = TxtFilterErrorCount.Text;
            ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).Request = TxtFilterRequestg.Text;

            // The count box was saved as text in ErrorCountLabel, not parsed. FindAll picks the
            // DataError overload of PrdicateFilter from the list's element type; the result is
            // then sorted and bound.
            CurrentViewListError = ((List<Objects.Interfaces.DataError>)Session["DataErrorList"])
                .FindAll(PrdicateFilter);

            SortDataError();
            FillGridViewDataError();
        }

        /// <summary>
        /// Prdicates the filter.
        /// </summary>
        /// <param name="obj">The obj.</param>
        bool PrdicateFilter(Objects.Interfaces.DataError obj)
        {
            // An error is kept only when all three helper checks return false; the count is
            // compared through IsEqualsNumber on ErrorCount's text.
            if (Objects.Commun.Commun.IsEquals(TxtFilterErrorLabel, obj.ErrorLabel))
                return false;
            if (Objects.Commun.Commun.IsEqualsNumber(TxtFilterErrorCount, obj.ErrorCount.ToString()))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterRequestg, obj.Request))
                return false;
            return true;
        }

        /// <summary>
        /// Fills the page grid DataErrors.
        /// </summary>
        private void FillPageGridDataErrors()
        {
            // Selects row 0 on the page the paging handlers just stored in session, then writes
            // the page label.
            InitializeSessionDataErrors(0);

            if (GVDataErrors.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVDataErrors.PageIndex.ToString() + " / " + GVDataErrors.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVDataErrors.PageIndex + 1).ToString() + " / " + GVDataErrors.PageCount.ToString();
            }

            FillLblCurrentItemDataErrors();
        }

        /// <summary>
        /// Fills the lbl current item DataErrors.
        /// </summary>
        private void FillLblCurrentItemDataErrors()
        {
            if (GVDataErrors.Rows.Count > 0)
            {
                // The position is the helper's index for the selected row plus one, shown over the
                // filtered error count.
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVDataErrors, GVDataErrors.SelectedIndex) + 1) + " / " + CurrentViewListError.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            if (GVDataErrors.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVDataErrors.PageIndex.ToString() + " / " + GVDataErrors.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVDataErrors.PageIndex + 1).ToString() + " / " + GVDataErrors.PageCount.ToString();
            }
        }
        #endregion

        #region Gestion des DataErrors en sessions filtrés
        /// <summary>
        /// Prdicates the key.
        /// </summary>
        /// <param name="obj">The obj.</param>
        bool PrdicateKey(Objects.Interfaces.DataError obj)
        {
            // Matches on Request and ErrorLabel only, so FindIndex returns the first of any errors
            // that share both values.
            if (obj.Request == Request && obj.ErrorLabel == ErrorLabel)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Sets the new indexs DataErrors.
        /// </summary>
        public void SetNewIndexsError()
        {
            // Same page and row split as SetNewIndexs, using GVDataErrors.PageSize; for example,
            // position 9 at 10 per page gives row 9 on page 0.
            int pos = CurrentViewListError.FindIndex(PrdicateKey);

            if (pos != -1)
            {
                Session["DataErrorCurrentIndex"] = (pos % GVDataErrors.PageSize);
                Session["DataErrorCurrentPageIndex"] = (pos / GVDataErrors.PageSize);
            }
        }
        /// <summary>
        /// Sorts the data DataErrors.
        /// </summary>
        private void SortDataError()
        {
            // Sorts the session error list in place with the direction and column saved in the
            // error filter.
            CurrentViewListError.Sort(new Objects.Interfaces.DataErrorCollection(((Objects.Interfaces.DataError)Session["DataErrorFilter"]).SortDirection, ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).SortColumn));
        }
        #endregion

        /// <summary>
        /// Handles the Sorting event of the GVDataErrors control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.WebControls.GridViewSortEventArgs"/> instance containing the event data.</param>
        protected void GVDataErrors_Sorting(object sender, GridViewSortEventArgs e)
        {
            // Toggles like GVTask_Sorting: "Ascending" becomes "Descending" and anything else
            // becomes "Ascending", whatever column is clicked.
            if (((Objects.Interfaces.DataError)Session["DataErrorFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Objects.Interfaces.DataError)Session["DataErrorFilter"]).SortColumn = e.SortExpression;

            // Sort, bind, find the selected error again by key, then reselect it on its new page.
            SortDataError();
            BindDataErrors();
            SetNewIndexsError();
            InitializeSessionDataErrors((int)Session["DataErrorCurrentIndex"]);
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnExec control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnExec_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Asks the BLL to refresh the data errors with the fixed "All" and "FR" arguments
            // before the reload, so the reload sees the refreshed rows; the saved filter is then
            // restored and applied again. The visible panel is not switched here.
            BLL.InterfaceManager.DataErrorsRefresh("All", "FR");
            InitializeSessionDataErrorsList();
            PositionFilterGridViewDataErrors();
            FilterGridViewDataError();
        }
    }
}
