/*
 * A user control that lists the event reports of one project in a paged grid the user can filter,
 * sort and export, and that keeps all of its state in the session. On first load, or when a
 * connected web part supplies a different project code, it loads the project's full list into
 * Session["EventReportList"] and copies the saved filter back into the text boxes. It then filters
 * that list into CurrentViewList, sorts it, binds it and restores the previously selected row. The
 * selected row's keys are written to session-backed properties. The control exposes them to other
 * web parts through IPartageEventReport, and the edit and delete row buttons read them too.
 * Session["EventReportFilter"] must already hold an EventReport, and the current row and page
 * index keys must hold ints, because the code casts these values without null checks.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.Controls {
    
    
    /// <summary>
    ///EventSheetList 的控件類型。
    ///</summary>
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public partial class Modules_Projects_Controls_EventSheetList : global::System.Web.UI.UserControl, global::Objects.Projects.IPartageEventReport {
        /// <summary>
        /// Typed view of the request's profile, used for the culture passed to lookups and for the
        /// theme passed to row styling and exports.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        
        /// <summary>
        ///ImgBtnExport 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnExport;
        
        /// <summary>
        ///ImgBtnDebut 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnDebut;
        
        /// <summary>
        ///ImgBtnPrevPage 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        
        /// <summary>
        ///ImgBtnPrés 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnPrés;
        
        /// <summary>
        ///ImgBtnSuiv 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnSuiv;
        
        /// <summary>
        ///ImgBtnNextPage 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnNextPage;
        
        /// <summary>
        ///ImgBtnFin 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFin;
        
        /// <summary>
        ///LblStatus 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.Label LblStatus;
        
        /// <summary>
        ///LblSeparator 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.Label LblSeparator;
        
        /// <summary>
        ///LblNbrItem 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.Label LblNbrItem;
        
        /// <summary>
        ///MEventReport 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::skmMenu.Menu MEventReport;
        
        /// <summary>
        ///PnlMenu 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.Panel PnlMenu;
        
        /// <summary>
        ///TxtFilterFicheType 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterFicheType;
        
        /// <summary>
        ///ImgBtnFilter0 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter0;
        
        /// <summary>
        ///TxtFilterPatientCode 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterPatientCode;
        
        /// <summary>
        ///ImgBtnFilter1 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter1;
        
        /// <summary>
        ///TxtFilterEventLabel 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterEventLabel;
        
        /// <summary>
        ///ImgBtnFilter2 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter2;
        
        /// <summary>
        ///TxtFilterGravite 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterGravite;
        
        /// <summary>
        ///ImgBtnFilter3 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter3;
        
        /// <summary>
        ///TxtFilterDoctor 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterDoctor;
        
        /// <summary>
        ///ImgBtnFilter4 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter4;
        
        /// <summary>
        ///TxtFilterComment 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterComment;
        
        /// <summary>
        ///ImgBtnFilter5 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter5;
        
        /// <summary>
        ///TxtFilterDate 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterDate;
        
        /// <summary>
        ///ImgBtnFilter6 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter6;
        
        /// <summary>
        ///TxtFilterStatus 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterStatus;
        
        /// <summary>
        ///ImgBtnFilter7 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter7;
        
        /// <summary>
        ///TxtFilterRelatedEffect 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.FilterTextBox TxtFilterRelatedEffect;
        
        /// <summary>
        ///ImgBtnFilter8 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.ImageButton ImgBtnFilter8;
        
        /// <summary>
        ///PnlFilter 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::Anthem.Panel PnlFilter;
        
        /// <summary>
        ///GVEventReport 控制項。
        ///</summary>
        /// <remarks>
        ///自動產生欄位。
        ///將欄位宣告從設計檔案移動到類別檔案。
        ///</remarks>
        protected global::AnthemExtensions.GridView GVEventReport;

        /// <summary>
        /// The filtered and sorted list the grid shows. The getter stores and returns an empty list
        /// when the key is missing, so callers never get null. Because the session key is fixed,
        /// every instance of this control in one session shares the same list.
        /// </summary>
        public List<Objects.Projects.EventReport> CurrentViewList {
            get {
                if (Session["EventReportCurrentViewList"] != null) {
                    return (List<Objects.Projects.EventReport>)Session["EventReportCurrentViewList"];
                }
                Session["EventReportCurrentViewList"] = new List<Objects.Projects.EventReport>();
                return (List<Objects.Projects.EventReport>)Session["EventReportCurrentViewList"];
            }
            set {
                Session["EventReportCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Reads false when the key is missing. InitializeGlobalisation recomputes it from the
        /// user's authorizations, and FillMenu reads it afterwards.
        /// </summary>
        public bool IsAuthorized {
            get {
                return Session["C_IsAuthorized"] != null && Convert.ToBoolean(Session["C_IsAuthorized"]);
            }
            set {
                Session["C_IsAuthorized"] = value;
            }
        }

        /// <summary>
        /// Returns an empty string when no project has been chosen yet. Consommation compares
        /// against this value to decide whether to reload.
        /// </summary>
        public string ProjectCode {
            get {
                if (Session["EventReportSelectedProjectKey"] != null) {
                    return Session["EventReportSelectedProjectKey"].ToString();
                }
                return "";
            }
            set {
                Session["EventReportSelectedProjectKey"] = value;
            }
        }

        /// <summary>
        /// Written by InitializeSession from the selected row's PatientCode data key. It is also
        /// used to match the row again in PrdicateKey and to fill the delete confirmation text.
        /// </summary>
        public string PatientCode {
            get {
                if (Session["EventReportSelectedPatientKey"] != null) {
                    return Session["EventReportSelectedPatientKey"].ToString();
                }
                return "";
            }
            set {
                Session["EventReportSelectedPatientKey"] = value;
            }
        }

        /// <summary>
        /// InitializeSession fills this property from the grid's "EventLabel" data key. That value
        /// is what Row_Editing sends as the EventCode query parameter.
        /// </summary>
        public string EventCode {
            get {
                if (Session["EventReportSelectedEventCode"] != null) {
                    return Session["EventReportSelectedEventCode"].ToString();
                }
                return "";
            }
            set {
                Session["EventReportSelectedEventCode"] = value;
            }
        }

        /// <summary>
        /// Written by InitializeSession from the selected row's ReportCode data key. It is one of
        /// the three values PrdicateKey matches on when restoring the selection.
        /// </summary>
        public string ReportCode {
            get {
                if (Session["EventReportSelectedReportKey"] != null) {
                    return Session["EventReportSelectedReportKey"].ToString();
                }
                return "";
            }
            set {
                Session["EventReportSelectedReportKey"] = value;
            }
        }

        /// <summary>
        /// Written by InitializeSession from the FicheTypeCode data key and sent as FEITYPE when
        /// the edit window is opened.
        /// </summary>
        public string FicheTypeCode {
            get {
                if (Session["EventReportSelectedFicheTypeCode"] != null) {
                    return Session["EventReportSelectedFicheTypeCode"].ToString();
                }
                return "";
            }
            set {
                Session["EventReportSelectedFicheTypeCode"] = value;
            }
        }

        /// <summary>
        /// The stored DateTime is read back by converting it to a string and parsing that string,
        /// so the round trip uses the current culture's format. DateTime.MinValue stands for no
        /// selection.
        /// </summary>
        public DateTime CallDate {
            get {
                if (Session["C_CallDate"] != null) {
                    return Convert.ToDateTime(Session["C_CallDate"].ToString());
                }
                return DateTime.MinValue;
            }
            set {
                Session["C_CallDate"] = value;
            }
        }

        /// <summary>
        /// Provider side of the web part connection. It returns the control itself, so consumers
        /// read the session-backed properties above.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageEventReport PartageEventReport() {
            return this;
        }

        /// <summary>
        /// Consumer side of the web part connection. When the project code changes, it runs the
        /// same rebuild sequence as a first page load, except that it does not set the page size.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageProjectCode c) {
            // Reloading only on a real change keeps the current filter, page and selection when
            // the provider sends the same project again.
            if (ProjectCode != c.ProjectCode) {
                ProjectCode = c.ProjectCode;
                InitializeSessionList();
                PositionGridView();
                FilterGridView();
                InitializeGlobalisation();
                FillMenu();
                // Called last, after FillMenu, with the same arguments as in Page_Load.
                Objects.Commun.Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVEventReport, 0, 1, -1, PnlMenu, MEventReport, null, null);
            }
        }

        /// <summary>
        /// The date filter setup and hover handlers are attached on every request, postbacks
        /// included. The full initialisation runs only on the first load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e) {
            Objects.Commun.Commun.TextBoxFilterDate(TxtFilterDate);
            AddSabierToControls();
            if (!Page.IsPostBack) {
                // The page size is read from a stored parameter and converted to an int, which
                // throws if the value is not numeric. It is set before any binding because
                // SetNewIndexs divides by it.
                GVEventReport.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                // The order matters: load the full list, put the saved filter back into the text
                // boxes, filter from those boxes, and only then set the authorization that
                // FillMenu reads.
                InitializeSessionList();
                PositionGridView();
                FilterGridView();
                InitializeGlobalisation();
                FillMenu();
                Objects.Commun.Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVEventReport, 0, 1, -1, PnlMenu, MEventReport, null, null);
            }
        }

        /// <summary>
        /// Applies the same hover behaviour to all sixteen image buttons: the nine filter buttons,
        /// the export button and the six navigation buttons.
        /// </summary>
        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter0);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter6);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter7);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter8);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets tooltips and the headers of columns 3 to 11, then decides edit rights. Columns 0
        /// and 1 are hidden and IsAuthorized is cleared first. Any authorization whose code equals
        /// "UPDATE" shows both columns again and sets IsAuthorized. The column indexes must match
        /// the grid's layout, because LstEventReportFilter reuses headers 3 to 11 as export filter
        /// names.
        /// </summary>
        private void InitializeGlobalisation() {
            ImgBtnFilter0.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;
            GVEventReport.Columns[3].HeaderText = Resources.Projects.LblFicheType;
            GVEventReport.Columns[4].HeaderText = Resources.Projects.LblPatient;
            GVEventReport.Columns[5].HeaderText = Resources.Projects.LblIndesirableEvent;
            GVEventReport.Columns[6].HeaderText = Resources.Projects.LblGravite;
            GVEventReport.Columns[7].HeaderText = Resources.Projects.LblDoctor;
            GVEventReport.Columns[8].HeaderText = Resources.Projects.LblDescreption;
            GVEventReport.Columns[9].HeaderText = Resources.Projects.LblCallDate;
            GVEventReport.Columns[10].HeaderText = Resources.Projects.LblStatus;
            GVEventReport.Columns[11].HeaderText = Resources.Projects.LblRelatedEffect;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            GVEventReport.Columns[0].Visible = false;
            GVEventReport.Columns[1].Visible = false;
            IsAuthorized = false;
            List<Objects.Users.TreatmentAuthorization> authorizations = new List<Objects.Users.TreatmentAuthorization>();
            // Looks up the current user's authorizations for the event sheet treatment in the
            // profile culture.
            authorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.EVENTFICHETREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization authorization in authorizations) {
                if (authorization.AuthorizationCode == "UPDATE") {
                    GVEventReport.Columns[0].Visible = true;
                    GVEventReport.Columns[1].Visible = true;
                    IsAuthorized = true;
                }
            }
            // Rebinds so the column visibility chosen above applies to the rows already bound by
            // FilterGridView.
            GVEventReport.DataBind();
        }

        /// <summary>
        /// Binds CurrentViewList to the grid. UpdateAfterCallBack makes Anthem send the grid back
        /// to the browser when this runs during a callback.
        /// </summary>
        public void BindData() {
            GVEventReport.DataSource = CurrentViewList;
            GVEventReport.DataBind();
            GVEventReport.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// After binding, SetNewIndexs looks for the last selected report in the new view and, if
        /// it finds it, moves the session row and page index to it. InitializeSession then applies
        /// that position. If the report is gone, the previous indexes are kept and
        /// InitializeSession clamps the row.
        /// </summary>
        public void FillGridView() {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["EventReportCurrentIndex"]);
            FillLblCurrentItem();
        }

        /// <summary>
        /// Rebuilds the menu with one image item holding a single "SHEETMANAGEMENT" entry, which
        /// MEventReport_MenuItemClick handles. The top item is enabled only when IsUpdatedProject
        /// accepts the project code and IsAuthorized is true. It therefore has to run after
        /// InitializeGlobalisation.
        /// </summary>
        private void FillMenu() {
            MEventReport.Items.Clear();
            Objects.Commun.Commun.SetStyleMnuCmdLeft(MEventReport);
            // Session["SitePath"] must be set, because ToString is called on it directly.
            MEventReport.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MEventReport.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuNewSheet, "SHEETMANAGEMENT"));
            if (Objects.Commun.Commun.IsUpdatedProject(ProjectCode)) {
                if (IsAuthorized) {
                    MEventReport.Items[0].Enabled = true;
                } else {
                    MEventReport.Items[0].Enabled = false;
                }
            } else {
                MEventReport.Items[0].Enabled = false;
            }
            PnlMenu.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Runs as the confirmation callback registered by Row_Deleting. The position returned by
        /// GetIndex for the session row index is used to pick the report from CurrentViewList. The
        /// count check keeps an index past the end from reaching the list.
        /// </summary>
        private void EventReportDelete() {
            Objects.Projects.EventReport eventReport = new Objects.Projects.EventReport();
            int index = Objects.Commun.Commun.GetIndex(GVEventReport, (int)Session["EventReportCurrentIndex"]);
            if (CurrentViewList.Count > index) {
                eventReport = CurrentViewList[index];
                BLL.ProjectManager.EventReportDelete("ReportCode", eventReport);
                // Moves the selection up one row, so that after the rebuild it points at the row
                // before the deleted one rather than past it. It stays at 0 if it was already 0.
                if ((int)Session["EventReportCurrentIndex"] > 0) {
                    Session["EventReportCurrentIndex"] = (int)Session["EventReportCurrentIndex"] - 1;
                }
                // The full list in Session["EventReportList"] is reloaded first, then the filtered
                // view is rebuilt from it.
                InitializeSessionList();
                // PositionGridView writes the saved filter back into the text boxes, so
                // FilterGridView applies the same filter to the reloaded list.
                PositionGridView();
                FilterGridView();
            }
        }

        /// <summary>
        /// Runs for each bound row. It adds the edit and delete tooltips to columns 0 and 1, row
        /// attributes that depend on the theme, and arguments for the row images. Row_Editing and
        /// Row_Deleting read the image button's CommandArgument as the row index.
        /// </summary>
        protected void GVEventReport_RowDataBound(object sender, GridViewRowEventArgs e) {
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// The direction toggles no matter which column was clicked. For example, if the last sort
        /// was ascending on one column, clicking a different column sorts it descending. After the
        /// in-place sort and rebind, SetNewIndexs moves the selection to wherever the previously
        /// selected report now sits.
        /// </summary>
        protected void GVEventReport_Sorting(object sender, GridViewSortEventArgs e) {
            Objects.Projects.EventReport filter = (Objects.Projects.EventReport)Session["EventReportFilter"];
            if (filter.SortDirection == SortDirection.Ascending.ToString()) {
                filter.SortDirection = SortDirection.Descending.ToString();
            } else {
                filter.SortDirection = SortDirection.Ascending.ToString();
            }
            filter.SortColumn = e.SortExpression;
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["EventReportCurrentIndex"]);
        }

        /// <summary>
        /// Filter.Flag is set only by FilterGridView. Until then the text boxes are cleared; after
        /// that they show the last filter used, even across page visits in the same session.
        /// </summary>
        private void PositionGridView() {
            Objects.Projects.EventReport filter = (Objects.Projects.EventReport)Session["EventReportFilter"];
            if (filter.Flag) {
                TxtFilterFicheType.Text = filter.FicheTypeLabel;
                TxtFilterPatientCode.Text = filter.PatientCode;
                TxtFilterEventLabel.Text = filter.EventLabel;
                TxtFilterGravite.Text = filter.GraviteFlagLabel;
                TxtFilterDoctor.Text = filter.DoctorName;
                TxtFilterComment.Text = filter.Description;
                TxtFilterDate.Text = filter.CallDateFilterLabel;
                TxtFilterStatus.Text = filter.StatusLabel;
                TxtFilterRelatedEffect.Text = filter.RelatedEffectLabel;
                return;
            }
            TxtFilterFicheType.Text = "";
            TxtFilterPatientCode.Text = "";
            TxtFilterEventLabel.Text = "";
            TxtFilterGravite.Text = "";
            TxtFilterDoctor.Text = "";
            TxtFilterComment.Text = "";
            TxtFilterDate.Text = "";
            TxtFilterStatus.Text = "";
            TxtFilterRelatedEffect.Text = "";
        }

        /// <summary>
        /// A report is kept only when every IsEquals and IsEqualsDate check returns false; a true
        /// from any single check drops it. The call date is checked with IsEqualsDate against
        /// CallDateLabel, and the other eight fields with IsEquals against their labels or text.
        /// </summary>
        private bool PrdicateFilter(Objects.Projects.EventReport objEventReport) {
            if (Objects.Commun.Commun.IsEquals(TxtFilterFicheType, objEventReport.FicheTypeLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterPatientCode, objEventReport.PatientCode)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterEventLabel, objEventReport.EventLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterGravite, objEventReport.GraviteFlagLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterDoctor, objEventReport.DoctorName)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterComment, objEventReport.Description)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEqualsDate(TxtFilterDate, objEventReport.CallDateLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterStatus, objEventReport.StatusLabel)) {
                return false;
            }
            if (Objects.Commun.Commun.IsEquals(TxtFilterRelatedEffect, objEventReport.RelatedEffectLabel)) {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Saves the text box values into the session filter and marks it as used, then filters the
        /// full list and sorts the result. FillGridView then binds it and restores the selection.
        /// Session["EventReportList"] must already be loaded by InitializeSessionList.
        /// </summary>
        private void FilterGridView() {
            Objects.Projects.EventReport filter = (Objects.Projects.EventReport)Session["EventReportFilter"];
            filter.Flag = true;
            filter.FicheTypeLabel = TxtFilterFicheType.Text;
            filter.PatientCode = TxtFilterPatientCode.Text;
            filter.EventLabel = TxtFilterEventLabel.Text;
            filter.GraviteFlagLabel = TxtFilterGravite.Text;
            filter.DoctorName = TxtFilterDoctor.Text;
            filter.Description = TxtFilterComment.Text;
            filter.CallDateFilterLabel = TxtFilterDate.Text;
            filter.StatusLabel = TxtFilterStatus.Text;
            filter.RelatedEffectLabel = TxtFilterRelatedEffect.Text;
            // FindAll returns a new list, so the full project list in the session stays unfiltered
            // and can be filtered again later.
            CurrentViewList = ((List<Objects.Projects.EventReport>)Session["EventReportList"]).FindAll(PrdicateFilter);
            SortData();
            FillGridView();
        }

        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e) {
            // Export rows come from the current filtered and sorted view, not from the full list,
            // so the file matches what the grid shows.
            List<Objects.Editions.EditionData> editionData = EventReportListEdition(CurrentViewList);
            List<Objects.Editions.EditionFilter> editionFilters = LstEventReportFilter();
            // The export data is prepared even when there are no rows. Only opening the options
            // window depends on the row count.
            Objects.Editions.Edition.InitDataExport(GetTitle(), editionData, editionFilters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            // The grid control itself is stored in the session under "GridView".
            Session["GridView"] = GVEventReport;
            if (editionData.Count != 0) {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
                return;
            }
            BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temporary files as a side effect, then builds the name from the user
        /// name and the page title text after the last colon, skipping two characters. For example,
        /// the title "Projects : Events" has its colon at 9, so the substring starts at 11 and the
        /// name ends in "_Events". A title without a colon loses only its first character.
        /// </summary>
        private string GetFileName() {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath() {
            // Resolves the site-relative report file into a physical path; Session["SitePath"]
            // must be set.
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/EventReportList.rpt");
        }

        private string GetTitle() {
            // The title key is the treatment constant followed by "01". For a project "P1" the
            // title reads "P1 : " followed by the label found for that key in the profile culture.
            string keyCode = Objects.Commun.Commun.EVENTFICHETREAT + "01";
            return ProjectCode + " : " + BLL.CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Builds one export filter per filter text box, named after the grid headers of columns 3
        /// to 11 in the same order as the data fields in EventReportListEdition. Only the call date
        /// filter is marked with the Date data type.
        /// </summary>
        private List<Objects.Editions.EditionFilter> LstEventReportFilter() {
            List<Objects.Editions.EditionFilter> filters = new List<Objects.Editions.EditionFilter>();
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[3].HeaderText, TxtFilterFicheType.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[4].HeaderText, TxtFilterPatientCode.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[5].HeaderText, TxtFilterEventLabel.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[6].HeaderText, TxtFilterGravite.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[7].HeaderText, TxtFilterDoctor.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[8].HeaderText, TxtFilterComment.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[9].HeaderText, TxtFilterDate.Text, Objects.Editions.ExportDataType.Date));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[10].HeaderText, TxtFilterStatus.Text));
            filters.Add(new Objects.Editions.EditionFilter(GVEventReport.Columns[11].HeaderText, TxtFilterRelatedEffect.Text));
            return filters;
        }

        /// <summary>
        /// Maps each report to one export row, with fields 1 to 9 in grid column order and field 10
        /// holding the profile theme. Field 4 takes GraviteFlagCode, while the filter and grid
        /// compare GraviteFlagLabel. An empty input gives an empty list, which makes
        /// ImgBtnExport_Click show the no-data message.
        /// </summary>
        public List<Objects.Editions.EditionData> EventReportListEdition(List<Objects.Projects.EventReport> lstData) {
            List<Objects.Editions.EditionData> editionList = new List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData data;
            foreach (Objects.Projects.EventReport eventReport in lstData) {
                data = new Objects.Editions.EditionData();
                data.DataField1 = eventReport.FicheTypeLabel;
                data.DataField2 = eventReport.PatientCode;
                data.DataField3 = eventReport.EventLabel;
                data.DataField4 = eventReport.GraviteFlagCode;
                data.DataField5 = eventReport.DoctorName;
                data.DataField6 = eventReport.Description;
                data.DataField7 = eventReport.CallDateLabel;
                data.DataField8 = eventReport.StatusLabel;
                data.DataField9 = eventReport.RelatedEffectLabel;
                data.DataField10 = Profile.Theme;
                editionList.Add(data);
            }
            return editionList;
        }

        /// <summary>
        /// Selects a row on the page kept in the session and copies that row's data keys into the
        /// session-backed properties. A row index at or past the current row count becomes 0; for
        /// example, 12 with 10 rows on the page selects row 0. The grid's data key names must
        /// include FicheTypeCode, PatientCode, ReportCode, EventLabel and CallDate.
        /// </summary>
        private void InitializeSession(int value) {
            if (value >= GVEventReport.Rows.Count) {
                value = 0;
            }
            GVEventReport.SelectedIndex = value;
            Session["EventReportCurrentIndex"] = value;
            // PageCount comes from the last binding. If the view shrank, for example a stored page
            // 3 when only 2 pages remain, the stored index is replaced by the grid's current page
            // index instead of being applied.
            if ((int)Session["EventReportCurrentPageIndex"] < GVEventReport.PageCount) {
                GVEventReport.PageIndex = (int)Session["EventReportCurrentPageIndex"];
            } else {
                Session["EventReportCurrentPageIndex"] = GVEventReport.PageIndex;
            }
            // The grid is rebound after the page and selection change, so that SelectedDataKey
            // refers to the row now selected.
            BindData();
            if (GVEventReport.SelectedDataKey != null) {
                FicheTypeCode = GVEventReport.SelectedDataKey["FicheTypeCode"].ToString();
                PatientCode = GVEventReport.SelectedDataKey["PatientCode"].ToString();
                ReportCode = GVEventReport.SelectedDataKey["ReportCode"].ToString();
                EventCode = GVEventReport.SelectedDataKey["EventLabel"].ToString();
                CallDate = Convert.ToDateTime(GVEventReport.SelectedDataKey["CallDate"].ToString());
            } else {
                FicheTypeCode = "";
                ReportCode = "";
                PatientCode = "";
                EventCode = "";
                CallDate = DateTime.MinValue;
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// Loads the unfiltered list for the current project in the profile culture. It must run
        /// before FilterGridView, which filters this list.
        /// </summary>
        private void InitializeSessionList() {
            Session["EventReportList"] = BLL.ProjectManager.EventReportList("ProjectCode", ProjectCode, "", Profile.Culture);
        }

        private string GetFilterLabel() {
            return "";
        }

        private string GetFilterLabelForPDF() {
            return "";
        }

        /// <summary>
        /// Acts only when the click falls within the top-left 15 by 15 pixels of the image. It
        /// first selects the clicked row, which refreshes the session keys. The edit window URL is
        /// then built from those keys, each URL-encoded.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e) {
            Anthem.ImageButton button = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && button != null) {
                InitializeSession(Convert.ToInt32(button.CommandArgument));
                string script = "gobjWin=window.open(\"/" + Session["SitePath"].ToString()
                    + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=MANUEL&EventCode=" + HttpUtility.UrlEncode(EventCode)
                    + "&FEITYPE=" + HttpUtility.UrlEncode(FicheTypeCode)
                    + "&ProjectCode=" + HttpUtility.UrlEncode(ProjectCode)
                    + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode)
                    + "&ReportCode=" + HttpUtility.UrlEncode(ReportCode)
                    + "&Mode=Edit01\",'EditEventReport','left=100,top=70,width=710,height=600,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');";
                Anthem.Manager.AddScriptForClientSideEval(string.Format(script));
            }
        }

        /// <summary>
        /// Needs an existing selection and a non-empty view. It selects the clicked row first, so
        /// that both the confirmation text, where PatientCode replaces "#1", and the later
        /// EventReportDelete callback see that row.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e) {
            Anthem.ImageButton button = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && button != null && GVEventReport.SelectedIndex != -1 && CurrentViewList.Count != 0) {
                InitializeSession(Convert.ToInt32(button.CommandArgument));
                BLL.Delegate deleteAction = new BLL.Delegate(EventReportDelete);
                BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDeleteEventReport.Replace("#1", PatientCode), deleteAction);
            }
        }

        /// <summary>
        /// Writes a script block straight into the response that opens the sheet window in New01
        /// mode. Only the project code is passed, and EventCode is left empty.
        /// </summary>
        protected void MEventReport_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
            if (e.CommandName == "SHEETMANAGEMENT") {
                HttpResponse response = Response;
                response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString()
                    + "/Modules/Projects/WebUI/EventSheetManagement.aspx?EventCode=&Nature=MANUEL&ProjectCode=" + HttpUtility.UrlEncode(ProjectCode)
                    + "&Mode=New01\",'PatientNew','left=100,top=70,width=710,height=600,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
            }
        }

        /// <summary>
        /// Routes the grid's own selection change through InitializeSession, so the index is
        /// clamped and the session keys follow the new row.
        /// </summary>
        protected void GVEventReport_SelectedIndexChanging(object sender, GridViewSelectEventArgs e) {
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Reapplies the filter from all nine text boxes, not only the one beside this button.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e) {
            FilterGridView();
        }

        /// <summary>
        /// Does nothing on the first page. Otherwise it moves back one page, and FillPageGrid
        /// selects that page's first row.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["EventReportCurrentPageIndex"] != 0) {
                Session["EventReportCurrentPageIndex"] = (int)Session["EventReportCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// The upper bound is PageCount minus one from the last binding; on the last page nothing
        /// happens.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["EventReportCurrentPageIndex"] != GVEventReport.PageCount - 1) {
                Session["EventReportCurrentPageIndex"] = (int)Session["EventReportCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Always returns to page 0 and selects its first row, even when already on it.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e) {
            Session["EventReportCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// Moves up one row within the current page only. On the first row, or with nothing
        /// selected, nothing happens; it does not step back to the previous page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e) {
            if (GVEventReport.SelectedIndex != 0 && GVEventReport.SelectedIndex != -1) {
                InitializeSession(GVEventReport.SelectedIndex - 1);
            }
        }

        /// <summary>
        /// Moves down one row within the current page only. With no selection the index -1 becomes
        /// 0, so the first row is selected.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e) {
            if (GVEventReport.SelectedIndex != GVEventReport.Rows.Count - 1) {
                InitializeSession(GVEventReport.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page only when not already on it, and selects that page's first row.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e) {
            if ((int)Session["EventReportCurrentPageIndex"] != GVEventReport.PageCount - 1) {
                Session["EventReportCurrentPageIndex"] = GVEventReport.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Selects row 0 on the page held in Session["EventReportCurrentPageIndex"] and refreshes
        /// the page label. An empty grid shows the raw page index, for example " Page : 0 / 0",
        /// while a filled grid shows it counted from 1.
        /// </summary>
        private void FillPageGrid() {
            InitializeSession(0);
            if (GVEventReport.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVEventReport.PageIndex.ToString() + " / " + GVEventReport.PageCount.ToString();
            } else {
                LblStatus.Text = " Page : " + (GVEventReport.PageIndex + 1).ToString() + " / " + GVEventReport.PageCount.ToString();
            }
            FillLblCurrentItem();
        }

        /// <summary>
        /// The item counter shows the GetIndex position plus one over the whole view, for example
        /// "3 / 27", not over the rows of one page. An empty page shows "0 / 0". The page label
        /// follows the same rule as FillPageGrid.
        /// </summary>
        private void FillLblCurrentItem() {
            if (GVEventReport.Rows.Count > 0) {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVEventReport, GVEventReport.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            } else {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
            if (GVEventReport.Rows.Count == 0) {
                LblStatus.Text = " Page : " + GVEventReport.PageIndex.ToString() + " / " + GVEventReport.PageCount.ToString();
                return;
            }
            LblStatus.Text = " Page : " + (GVEventReport.PageIndex + 1).ToString() + " / " + GVEventReport.PageCount.ToString();
        }

        /// <summary>
        /// Identifies the last selected report by project, report and patient code, using the
        /// values InitializeSession stored in the session.
        /// </summary>
        private bool PrdicateKey(Objects.Projects.EventReport obj) {
            if (obj.ProjectCode == ProjectCode && obj.ReportCode == ReportCode && obj.PatientCode == PatientCode) {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Turns the report's position in the full view into a page and a row. For example, with
        /// PageSize 10, position 23 gives page 2 and row 3. When the report is not in the view,
        /// both session indexes stay as they were.
        /// </summary>
        public void SetNewIndexs() {
            int index = CurrentViewList.FindIndex(PrdicateKey);
            if (index != -1) {
                Session["EventReportCurrentIndex"] = index % GVEventReport.PageSize;
                Session["EventReportCurrentPageIndex"] = index / GVEventReport.PageSize;
            }
        }

        /// <summary>
        /// Sorts CurrentViewList in place with a comparer built from the session filter's direction
        /// and column. The comparer gets whatever those values hold, including before any sort has
        /// been requested.
        /// </summary>
        private void SortData() {
            Objects.Projects.EventReport filter = (Objects.Projects.EventReport)Session["EventReportFilter"];
            CurrentViewList.Sort(new Objects.Projects.EventReportCollection(filter.SortDirection, filter.SortColumn));
        }
    }
}
