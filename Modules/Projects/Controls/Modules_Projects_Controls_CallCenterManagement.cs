namespace Modules.Projects.Controls {
    using System.Data.SqlTypes;
    using System.Security.Cryptography;
    using System.Collections.Generic;
    using System.Runtime.CompilerServices;
    using System.Web.DynamicData;
    using System.Web.SessionState;
    using System.Web.Configuration;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Web.Caching;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Data;
    using System.Web;
    using System.Web.Routing;
    using Anthem;
    using AnthemExtensions;
    using skmMenu;
    using System;
    
    
    /// <summary>
    /// Acts as the provider of Objects.Projects.IPartageVisibility by returning itself from
    /// IPartageVisibility(). It consumes Objects.Projects.IPartageCallCenter through Consommation.
    /// Both use the connection name "FournisseurConsommateur", so a web part connection wires the
    /// two together.
    /// </summary>
    public class Modules_Projects_Controls_CallCenterManagement : System.Web.UI.UserControl, Objects.Projects.IPartageVisibility {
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
        /// <summary>
        /// The date read here is passed as the reference date to the follow-up query. Its value is
        /// kept in Session["DateValue"] as a short date string, so it survives a reload of the
        /// control.
        /// </summary>
        protected Privetec.Web.Controls.DatePicker DTPDate;
        /// <summary>
        /// The selected value is sent as the first argument of the follow-up query. Code compares
        /// it with "CLOSEDFUP" and "OPENEDFUP" to choose columns, report file, title and export
        /// layout. InitializeGlobalisation sets the text of items 0 to 4, so the list needs at
        /// least five items in that fixed order.
        /// </summary>
        protected Anthem.RadioButtonList RbtFollowUps;
        protected skmMenu.Menu MnuCallCenterManagment;
        protected Anthem.Panel PnlMenuActionPlan;
        protected AnthemExtensions.FilterTextBox TxtFilterDate;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterPatientCode;
        protected Anthem.ImageButton ImgBtnFilter5;
        protected AnthemExtensions.FilterTextBox FilterTextLabel;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox FilterTextStatus;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected AnthemExtensions.FilterTextBox TxtFilterDestinationInformation;
        protected Anthem.ImageButton ImgBtnFilter6;
        protected AnthemExtensions.FilterTextBox TxtFilterModifiedDate;
        protected Anthem.ImageButton ImgBtnFilter7;
        protected AnthemExtensions.FilterTextBox TxtFilterlSourceInformation;
        protected Anthem.ImageButton ImgBtnFilter9;
        protected AnthemExtensions.FilterTextBox TxtFilterInitialSourceInformation;
        protected Anthem.ImageButton ImgBtnFilter8;
        protected AnthemExtensions.FilterTextBox FilterTextRetardNumber;
        protected Anthem.ImageButton ImgBtnFilter4;
        protected AnthemExtensions.FilterTextBox TxtFilterEchantillonFlagCode;
        protected Anthem.ImageButton ImgBtnFilter10;
        /// <summary>
        /// Its width is kept equal to the grid's width in PositionnerColumnGrid, so the filter
        /// boxes stay aligned over the columns.
        /// </summary>
        protected Anthem.Panel PnllFilter;
        /// <summary>
        /// Columns are reached by position everywhere. Column 0 is the update column shown only to
        /// authorized users. Columns 1 to 10 get localized headers. Columns 6 to 8 change
        /// visibility with the selected status. The DataKeyNames must include ActionCode,
        /// PatientCode, DestinationKey, FormCode, AssociateTreatmentCode, FollowupStatusCode and
        /// FollowupLabel, because InitializeSession reads each of them.
        /// </summary>
        protected AnthemExtensions.GridView GVFollowUpsManagment;
        
        /// <summary>
        /// Casts the request profile to the generated ProfileCommon type. Theme and Culture from it
        /// are passed to the skinning, row styling, authorization and data queries.
        /// </summary>
        protected ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        ///Tableau En cours d affichage 
        ///</summary>
        public System.Data.DataTable CurrentViewList {
            // Never returns null: the first read in a session stores a new empty DataTable and
            // returns that table. The setter stores whatever reference it is given.
            // FilterGridViewFollowUpsManagment and SortData each replace the table with a new copy
            // rather than editing it in place.
            get {
                if ((Session["CallCenterManagmentCurrentViewList"] != null)) {
                    return ((System.Data.DataTable)(Session["CallCenterManagmentCurrentViewList"]));
                }
                Session["CallCenterManagmentCurrentViewList"] = new System.Data.DataTable();
                return ((System.Data.DataTable)(Session["CallCenterManagmentCurrentViewList"]));
            }
            set {
                Session["CallCenterManagmentCurrentViewList"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string FollowupLabel {
            // Like every string property below it, this reads a session entry and returns "" when
            // the key is absent, so callers can compare with "" without checking for null. Keys
            // prefixed "C_" carry no control-specific name, so any code in the same session that
            // uses the same key reads and writes the same value.
            get {
                if ((this.Session["C_FollowupLabel"] != null)) {
                    return this.Session["C_FollowupLabel"].ToString();
                }
                return "";
            }
            set {
                Session["C_FollowupLabel"] = value;
            }
        }
        
        /// <summary>
        ///Destination de la suivi en cours
        ///</summary>
        public string GlobalDestinationKey {
            // Set only from the connected provider in Consommation. It is passed as the
            // destination filter of the list query, whereas DestinationKey holds the destination
            // of the selected row.
            get {
                if ((this.Session["C_GlobalDestinationKey"] != null)) {
                    return this.Session["C_GlobalDestinationKey"].ToString();
                }
                return "";
            }
            set {
                Session["C_GlobalDestinationKey"] = value;
            }
        }
        
        /// <summary>
        ///Patient courant
        ///</summary>
        public string GlobalPatientCode {
            // Set only from the provider and passed as the patient filter of the list query. The
            // selected row's patient is kept separately in PatientCode.
            get {
                if ((this.Session["C_GlobalPatientCode"] != null)) {
                    return this.Session["C_GlobalPatientCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_GlobalPatientCode"] = value;
            }
        }
        
        /// <summary>
        ///Origine  dela fiche en cours. 
        ///</summary>
        public string SourceKey {
            // Set only from the provider in Consommation. It is part of the change check there,
            // the source filter of the list query, and the SourceKey argument of the
            // CallCenterView URL.
            get {
                if ((this.Session["C_SourceKey"] != null)) {
                    return this.Session["C_SourceKey"].ToString();
                }
                return "";
            }
            set {
                Session["C_SourceKey"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string DestinationKey {
            // Copied from the selected row's data key in InitializeSession and cleared to "" when
            // no row is selected. It is passed to the CallCenterView popup.
            get {
                if ((this.Session["C_DestinationKey"] != null)) {
                    return this.Session["C_DestinationKey"].ToString();
                }
                return "";
            }
            set {
                Session["C_DestinationKey"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string SourceLabel {
            // Refreshed from the provider on every Consommation call, even when no reload happens.
            // GetTitle uses it in the export title.
            get {
                if ((this.Session["C_SourceLabel"] != null)) {
                    return this.Session["C_SourceLabel"].ToString();
                }
                return "";
            }
            set {
                Session["C_SourceLabel"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string DestinationLabel {
            get {
                if ((this.Session["C_DestinationLabel"] != null)) {
                    return this.Session["C_DestinationLabel"].ToString();
                }
                return "";
            }
            set {
                Session["C_DestinationLabel"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string FollowupTypeCode {
            // Within this control it is only ever cleared, when no row is selected.
            get {
                if ((this.Session["C_FollowupTypeCode"] != null)) {
                    return this.Session["C_FollowupTypeCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_FollowupTypeCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string AssociateTreatmentCode {
            // Copied from the selected row. Row_FormRequest opens the CallCenterView popup only
            // when this equals "00".
            get {
                if ((this.Session["C_AssociateTreatmentCode"] != null)) {
                    return this.Session["C_AssociateTreatmentCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_AssociateTreatmentCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string FollowupStatusCode {
            // Copied from the selected row. The value "00" is required before the menu is enabled
            // and before the Shift and Cancel popups open.
            get {
                if ((this.Session["C_FollowupStatusCode"] != null)) {
                    return this.Session["C_FollowupStatusCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_FollowupStatusCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string NextFormCode {
            get {
                if ((this.Session["C_NextFormCode"] != null)) {
                    return this.Session["C_NextFormCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_NextFormCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public bool IsAuthorized {
            // False when the key is missing. Otherwise the stored object goes through
            // Convert.ToBoolean. InitializeGlobalisation recomputes it from the user's treatment
            // authorizations, and FillMenuFollowUpsManagment reads it.
            get {
                return ((this.Session["C_IsAuthorized"] != null) 
                            && System.Convert.ToBoolean(this.Session["C_IsAuthorized"]));
            }
            set {
                Session["C_IsAuthorized"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string ProjectCode {
            // Uses a control-prefixed key, unlike the "C_" keys. It is set from the provider and
            // used for the list query, the menu check, popup URLs, GetRowIndex and the export
            // title.
            get {
                if ((this.Session["CallCenterManagement_ProjectCode"] != null)) {
                    return this.Session["CallCenterManagement_ProjectCode"].ToString();
                }
                return "";
            }
            set {
                Session["CallCenterManagement_ProjectCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string Mode {
            get {
                if ((this.Session["C_Mode"] != null)) {
                    return this.Session["C_Mode"].ToString();
                }
                return "";
            }
            set {
                Session["C_Mode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string PatientCode {
            // The patient of the selected row, which differs from GlobalPatientCode, the
            // provider's patient used for querying. GetRowIndex uses it with ProjectCode and
            // FormCode to find the same row again after filtering or sorting.
            get {
                if ((this.Session["CallCenterManagement_PatientCode"] != null)) {
                    return this.Session["CallCenterManagement_PatientCode"].ToString();
                }
                return "";
            }
            set {
                Session["CallCenterManagement_PatientCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string InterveningKey {
            get {
                if ((this.Session["C_InterveningKey"] != null)) {
                    return this.Session["C_InterveningKey"].ToString();
                }
                return "";
            }
            set {
                Session["C_InterveningKey"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string InterveningRole {
            get {
                if ((this.Session["C_InterveningRole"] != null)) {
                    return this.Session["C_InterveningRole"].ToString();
                }
                return "";
            }
            set {
                Session["C_InterveningRole"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string SectorCode {
            get {
                if ((this.Session["C_SectorCode"] != null)) {
                    return this.Session["C_SectorCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_SectorCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string StructCode {
            get {
                if ((this.Session["C_StructCode"] != null)) {
                    return this.Session["C_StructCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_StructCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string FormCode {
            // The form of the selected row. It is also pushed to
            // Objects.Commun.Commun.SetFormValue on selection, and it is one of the three keys
            // GetRowIndex matches on.
            get {
                if ((this.Session["CallCenterManagement_FormCode"] != null)) {
                    return this.Session["CallCenterManagement_FormCode"].ToString();
                }
                return "";
            }
            set {
                Session["CallCenterManagement_FormCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string ActionCode {
            // The action of the selected row, which forms the first part of FollowupCode.
            get {
                if ((this.Session["CallCenterManagement_ActionCode"] != null)) {
                    return this.Session["CallCenterManagement_ActionCode"].ToString();
                }
                return "";
            }
            set {
                Session["CallCenterManagement_ActionCode"] = value;
            }
        }
        
        /// <summary>
        ///Pour la variable de session. 
        ///</summary>
        public string FollowupCode {
            // Built in InitializeSession as ActionCode + "|" + PatientCode + "|00". For example,
            // action "A1" and patient "P7" give "A1|P7|00". It is sent to the Shift and Cancel
            // popups.
            get {
                if ((this.Session["C_FollowupCode"] != null)) {
                    return this.Session["C_FollowupCode"].ToString();
                }
                return "";
            }
            set {
                Session["C_FollowupCode"] = value;
            }
        }
        
        /// <summary>
        ///Fournisseur partage de visibilite
        ///</summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageVisibility IPartageVisibility() {
            // Returns the control itself as the shared-visibility provider for the web part
            // connection.
            return this;
        }
        
        /// <summary>
        /// AddSabierToControls runs on every request, postbacks included. All of the list setup
        /// runs only on the first request; later requests rely on the session state built here.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            AddSabierToControls();
            if ((this.IsPostBack != true)) {
                // The page size comes from a parameter row looked up by code "03". Its Value must
                // convert to an int, or Convert.ToInt32 throws.
                GVFollowUpsManagment.PageSize = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                Objects.Commun.Commun.TextBoxFilterDate(this.TxtFilterModifiedDate);
                Objects.Commun.Commun.TextBoxFilterDate(this.TxtFilterDate);
                Objects.Commun.Commun.ApplySkinToCalendar(this.DTPDate, this.Profile.Theme, this.Profile.Culture);
                // Expects Session["DateValue"] to exist, because ToString on a missing entry
                // throws. Any value that is not a date falls back to today.
                if (Objects.Commun.Commun.IsDate(Session["DateValue"].ToString())) {
                    DTPDate.DateValue = System.Convert.ToDateTime(Session["DateValue"].ToString());
                }
                else {
                    DTPDate.DateValue = System.DateTime.Now;
                }
                // Session["CurrentFollowUpStatusCode"] must also exist. Its value is applied only
                // when it matches one of the radio items, so an unknown code keeps the markup's
                // default selection.
                if ((this.RbtFollowUps.Items.FindByValue(Session["CurrentFollowUpStatusCode"].ToString()) != null)) {
                    RbtFollowUps.SelectedValue = Session["CurrentFollowUpStatusCode"].ToString();
                }
                // The order matters. InitializeGlobalisation sets IsAuthorized before the menu
                // reads it. InitializeSessionList stores the list that the filter step reads.
                // PositionFilter restores the boxes before the filter reads them. The menu comes
                // last because it depends on FollowupStatusCode, which is set while the filter
                // step reselects a row.
                InitializeGlobalisation();
                InitializeSessionList();
                PositionFilterGridViewFollowUpsManagment();
                FilterGridViewFollowUpsManagment();
                FillMenuFollowUpsManagment();
            }
        }
        
        /// <summary>
        /// Calls Objects.Commun.Commun.AddSurvol on the export button, the five navigation buttons
        /// and filter buttons 1 to 8.
        /// </summary>
        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(this.ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter4);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter5);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter6);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter7);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFilter8);
        }
        
        /// <summary>
        /// Applies localized tooltips, column headers and radio texts, then derives the user's
        /// update right for the call-centre treatment.
        /// </summary>
        private void InitializeGlobalisation() {
            this.ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            this.ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            this.ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            this.ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            this.ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            this.ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            this.ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            this.ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            this.ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
            this.ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;
            this.GVFollowUpsManagment.Columns[1].HeaderText = Resources.Projects.LblFollowupDate;
            this.GVFollowUpsManagment.Columns[2].HeaderText = Resources.Projects.LblPatient;
            this.GVFollowUpsManagment.Columns[3].HeaderText = Resources.Projects.LblVisite;
            this.GVFollowUpsManagment.Columns[4].HeaderText = Resources.Projects.LblStatus;
            this.GVFollowUpsManagment.Columns[5].HeaderText = Resources.Projects.LblRoleDestinationLabel;
            this.GVFollowUpsManagment.Columns[6].HeaderText = Resources.Projects.LblExecutedAt;
            this.GVFollowUpsManagment.Columns[7].HeaderText = Resources.Projects.LblExecutedBy;
            this.GVFollowUpsManagment.Columns[8].HeaderText = Resources.Projects.LblUserInitial;
            this.GVFollowUpsManagment.Columns[9].HeaderText = Resources.Projects.LblRetardNumber;
            this.GVFollowUpsManagment.Columns[10].HeaderText = Resources.Projects.LblEchantillonFlagLabel;
            // Items are addressed by position 0 to 4, so their order in the markup must match
            // these labels.
            this.RbtFollowUps.Items[0].Text = Resources.Projects.LblFupToRealised;
            this.RbtFollowUps.Items[1].Text = Resources.Projects.LblFupOpened;
            this.RbtFollowUps.Items[2].Text = Resources.Projects.LblFupRealised;
            this.RbtFollowUps.Items[3].Text = Resources.Projects.LblFupCanceled;
            this.RbtFollowUps.Items[4].Text = Resources.Projects.LblFupSaved;
            // Without this flag Anthem would not re-render the radio list after a callback.
            this.RbtFollowUps.UpdateAfterCallBack = true;
            // Column 0 and IsAuthorized are first reset to hidden and false. A user who has lost
            // the right therefore loses the column and menu on the next reload, instead of keeping
            // a value from earlier in the session.
            this.GVFollowUpsManagment.Columns[0].Visible = false;
            IsAuthorized = false;
            System.Collections.Generic.List<Objects.Users.TreatmentAuthorization> Treat = new System.Collections.Generic.List<Objects.Users.TreatmentAuthorization>();
            Treat = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.CALLCENTERTREAT, Profile.Culture);
            // Any authorization whose code is "UPDATE" turns the column and the flag on. The loop
            // does not stop early, and duplicate "UPDATE" entries simply set the same values
            // again.
            foreach (Objects.Users.TreatmentAuthorization TmpTrtAuth in Treat) {
                if ((TmpTrtAuth.AuthorizationCode == "UPDATE")) {
                    this.GVFollowUpsManagment.Columns[0].Visible = true;
                    IsAuthorized = true;
                }
            }
        }
        
        /// <summary>
        /// Receives the provider's project, source, destination, patient and labels through the web
        /// part connection.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageCallCenter IPartageCallCenter) {
            // Reloads only when at least one of the four keys differs from the value stored in the
            // session. A postback with the same context keeps the current filter, sort, page and
            // selection instead of fetching the list again.
            if (((((ProjectCode != IPartageCallCenter.ProjectCode) 
                        || (SourceKey != IPartageCallCenter.SourceKey)) 
                        || (GlobalDestinationKey != IPartageCallCenter.DestinationKey)) 
                        || (GlobalPatientCode != IPartageCallCenter.PatientCode))) {
                if (Objects.Commun.Commun.IsDate(Session["DateValue"].ToString())) {
                    DTPDate.DateValue = System.Convert.ToDateTime(Session["DateValue"].ToString());
                }
                else {
                    DTPDate.DateValue = System.DateTime.Now;
                }
                if ((this.RbtFollowUps.Items.FindByValue(Session["CurrentFollowUpStatusCode"].ToString()) != null)) {
                    RbtFollowUps.SelectedValue = Session["CurrentFollowUpStatusCode"].ToString();
                }
                // The four keys must be stored before InitializeSessionList runs, because the
                // query reads them from these session properties.
                ProjectCode = IPartageCallCenter.ProjectCode;
                GlobalPatientCode = IPartageCallCenter.PatientCode;
                SourceKey = IPartageCallCenter.SourceKey;
                GlobalDestinationKey = IPartageCallCenter.DestinationKey;
                InitializeGlobalisation();
                InitializeSessionList();
                PositionFilterGridViewFollowUpsManagment();
                FilterGridViewFollowUpsManagment();
                FillMenuFollowUpsManagment();
            }
            // Labels are copied on every call, whether or not the list reloaded, so the export
            // title always shows the provider's current source label.
            SourceLabel = IPartageCallCenter.SourceLabel;
            DestinationLabel = IPartageCallCenter.DestinationLabel;
        }
        
        /// <summary>
        /// Rebuilds the menu from scratch on each call. It has one image item holding "Shift" and
        /// "Cancel" sub-items. That top item is enabled only when three conditions hold:
        /// IsUpdatedProjectCallCenter accepts the project, the selected follow-up's status is "00",
        /// and IsAuthorized is true. In every other case it is disabled.
        /// </summary>
        private void FillMenuFollowUpsManagment() {
            this.MnuCallCenterManagment.Items.Clear();
            Objects.Commun.Commun.SetStyleMnuCmd(this.MnuCallCenterManagment);
            MnuCallCenterManagment.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", (("/" + Session["SitePath"].ToString()) + "/Images/img_mn_down.gif")));
            MnuCallCenterManagment.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.Mnushift, "Shift"));
            MnuCallCenterManagment.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Projects.MnuCancel, "Cancel"));
            if (Objects.Commun.Commun.IsUpdatedProjectCallCenter(ProjectCode)) {
                if ((FollowupStatusCode == "00")) {
                    if (IsAuthorized) {
                        this.MnuCallCenterManagment.Items[0].Enabled = true;
                    }
                    else {
                        this.MnuCallCenterManagment.Items[0].Enabled = false;
                    }
                }
                else {
                    this.MnuCallCenterManagment.Items[0].Enabled = false;
                }
            }
            else {
                this.MnuCallCenterManagment.Items[0].Enabled = false;
            }
            // Marks the panel for re-rendering so the enabled state reaches the browser during an
            // Anthem callback.
            this.PnlMenuActionPlan.UpdateAfterCallBack = true;
        }
        
        /// <summary>
        /// Each command writes a small HTML body with a script into the response, which opens a
        /// fixed-size popup. The URL is built from the site path in Session["SitePath"] and the
        /// current session keys.
        /// </summary>
        protected void MnuCallCenterManagment_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e) {
            switch (e.CommandName) {
                case "New":
                    Response.Write(((("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString()) 
                                    + ("/Modules/Projects/WebUI/FollowUpNew.aspx?ProjectCode=" + ProjectCode)) 
                                    + "\",\'FollowUpsManagmentNew\',\'left=320,top=200,width=323,height=450,toolbar=0,status=0,directories=0,menubar=0,locatio" +
                                    "n=0,scrollbars=0,resizable=0\');</script></body>"));
                    break;
                case "Shift":
                    // Shift and Cancel act only when a row is selected and its status is "00". In
                    // any other case the click writes nothing.
                    if (((this.GVFollowUpsManagment.SelectedDataKey != null) 
                                && (FollowupStatusCode == "00"))) {
                        Response.Write((((("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString()) 
                                        + ("/Modules/Projects/WebUI/FollowUpShift.aspx?FollowupCode=" + FollowupCode)) 
                                        + ("&ProjectCode=" + ProjectCode)) 
                                        + "\",\'FollowUpsManagmentShift\',\'left=320,top=200,width=326,height=450,toolbar=0,status=0,director" +
                                        "ies=0,menubar=0,location=0,scrollbars=0,resizable=0\');</script></body>"));
                    }
                    break;
                case "Cancel":
                    if (((this.GVFollowUpsManagment.SelectedDataKey != null) 
                                && (FollowupStatusCode == "00"))) {
                        Response.Write(((((("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString()) 
                                        + ("/Modules/Projects/WebUI/FollowUpCancellaton.aspx?FollowupCode=" + FollowupCode)) 
                                        + ("&ProjectCode=" + ProjectCode)) 
                                        + ("&PatientCode=" + PatientCode)) 
                                        + "\",\'FollowUpCancellaton\',\'left=320,top=200,width=326,height=450,toolbar=0,status=0,directories=0" +
                                        ",menubar=0,location=0,scrollbars=0,resizable=0\');</script></body>"));
                    }
                    break;
            }
        }
        
        /// <summary>
        /// Delegates per-row tooltip, client attributes (using the profile theme) and image-button
        /// arguments to the shared helpers.
        /// </summary>
        protected void GVFollowUpsManagment_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e) {
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 0, Resources.Projects.LblFollowUp, "");
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }
        
        /// <summary>
        /// NewSelectedIndex is the row's position on the current page. InitializeSession copies
        /// that row's keys, and the menu is then rebuilt because the status and project checks
        /// depend on the new selection.
        /// </summary>
        protected void GVFollowUpsManagment_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e) {
            InitializeSession(e.NewSelectedIndex);
            FillMenuFollowUpsManagment();
        }
        
        /// <summary>
        /// Toggles the direction stored on the session object under "FollowUpsManagmentFilter":
        /// "asc" becomes "desc", and any other value, including an unset one, becomes "asc".
        /// Clicking a new column therefore keeps flipping a single shared direction.
        /// </summary>
        protected void GVFollowUpsManagment_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e) {
            if ((((Objects.Projects.FollowUp)(Session["FollowUpsManagmentFilter"])).SortDirection == "asc")) {
                ((Objects.Projects.FollowUp)(Session["FollowUpsManagmentFilter"])).SortDirection = "desc";
            }
            else {
                ((Objects.Projects.FollowUp)(Session["FollowUpsManagmentFilter"])).SortDirection = "asc";
            }
            ((Objects.Projects.FollowUp)(Session["FollowUpsManagmentFilter"])).SortColumn = e.SortExpression;
            // After sorting, SetNewIndexs finds where the previously selected row now sits, and
            // InitializeSession reselects it on its new page.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession(((int)(Session["CallCenterManagmentCurrentIndex"])));
        }
        
        /// <summary>
        /// Opens the call-centre form for a row, but only for clicks within the top-left 15 by 15
        /// pixels of the image. CommandArgument must hold the row's index on the page.
        /// </summary>
        protected void Row_FormRequest(object sender, System.Web.UI.ImageClickEventArgs e) {
            Anthem.ImageButton ActionRequest = ((Anthem.ImageButton)(sender));
            if (((e.X < 15) 
                        && ((e.Y < 15) 
                        && (ActionRequest != null)))) {
                InitializeSession(System.Convert.ToInt32(ActionRequest.CommandArgument));
                // Only rows whose associated treatment code is "00" open the view. The two session
                // flags are set before the popup opens, so it can read them on load.
                if ((AssociateTreatmentCode == "00")) {
                    Session["IsFirstLoad"] = true;
                    Session["IsFormLoaded"] = true;
                    // Uses Anthem's client-side evaluation rather than Response.Write because this
                    // handler runs inside a callback.
                    Anthem.Manager.AddScriptForClientSideEval(string.Format((((((((("gobjWin=window.open(\"/" + Session["SitePath"].ToString()) 
                                        + ("/Modules/Projects/WebUI/CallCenterView.aspx?ProjectCode=" + ProjectCode)) 
                                        + ("&FormCode=" + FormCode)) 
                                        + ("&ActionCode=" + ActionCode)) 
                                        + ("&PatientCode=" + PatientCode)) 
                                        + ("&SourceKey=" + SourceKey)) 
                                        + ("&DestinationKey=" + DestinationKey)) 
                                        + "\",\'CallCenterView\',\'left=0,top=0,width=1013,height=700,toolbar=0,status=0,directo" +
                                        "ries=0,menubar=0,location=0,scrollbars=0,resizable=0\');"), new object[0]));
                }
            }
        }
        
        /// <summary>
        /// Selects a row by its index on the current page, restores the saved page, rebinds, and
        /// copies the row's data keys into the session properties.
        /// </summary>
        private void InitializeSession(int value) {
            // An index past the last row falls back to the first row. For example, index 12 on a
            // page of 10 rows becomes 0.
            if ((value >= this.GVFollowUpsManagment.Rows.Count)) {
                value = 0;
            }
            this.GVFollowUpsManagment.SelectedIndex = value;
            Session["CallCenterManagmentCurrentIndex"] = value;
            // If the saved page still exists, for example page 2 when PageCount is 4, the grid
            // moves to it. Otherwise the saved value is overwritten with the grid's current page,
            // so the two stay in step after the list shrinks.
            if (((int)(Session["CallCenterManagmentCurrentPageIndex"])) < this.GVFollowUpsManagment.PageCount) {
                GVFollowUpsManagment.PageIndex = ((int)(Session["CallCenterManagmentCurrentPageIndex"]));
            }
            else {
                Session["CallCenterManagmentCurrentPageIndex"] = GVFollowUpsManagment.PageIndex;
            }
            // Rebinding after changing PageIndex makes SelectedDataKey refer to the row on the
            // restored page.
            BindData();
            if ((GVFollowUpsManagment.SelectedDataKey != null)) {
                ActionCode = GVFollowUpsManagment.SelectedDataKey["ActionCode"].ToString();
                PatientCode = GVFollowUpsManagment.SelectedDataKey["PatientCode"].ToString();
                DestinationKey = GVFollowUpsManagment.SelectedDataKey["DestinationKey"].ToString();
                FormCode = GVFollowUpsManagment.SelectedDataKey["FormCode"].ToString();
                // Pushes the selected form code to the shared helper, alongside the FormCode
                // session property.
                Objects.Commun.Commun.SetFormValue(FormCode);
                AssociateTreatmentCode = GVFollowUpsManagment.SelectedDataKey["AssociateTreatmentCode"].ToString();
                FollowupStatusCode = GVFollowUpsManagment.SelectedDataKey["FollowupStatusCode"].ToString();
                FollowupCode = (((ActionCode + "|") 
                            + (PatientCode + "|")) 
                            + "00");
                FollowupLabel = GVFollowUpsManagment.SelectedDataKey["FollowupLabel"].ToString();
            }
            else {
                // With no selected row, every key is cleared so the menu and popups do not act on
                // a row from an earlier list.
                DestinationKey = "";
                ActionCode = "";
                PatientCode = "";
                FollowupTypeCode = "";
                FormCode = "";
                AssociateTreatmentCode = "";
                FollowupStatusCode = "";
                FollowupCode = "";
                FollowupLabel = "";
            }
            FillLblCurrentItem();
        }
        
        /// <summary>
        /// Fetches the unfiltered follow-up list into Session["CallCenterManagmentList"]. It does
        /// not bind anything; a filter pass must follow for the grid to change.
        /// </summary>
        private void InitializeSessionList() {
            // Takes the date from the picker's text when that text parses as a date, and falls
            // back to today otherwise.
            if (Objects.Commun.Commun.IsDate(DTPDate.TextValue)) {
                DTPDate.DateValue = System.Convert.ToDateTime(DTPDate.TextValue);
            }
            else {
                DTPDate.DateValue = System.DateTime.Now;
            }
            // The query is driven by the radio status, ProjectCode, SourceKey,
            // GlobalDestinationKey, GlobalPatientCode, the reference date, the constant "00" and
            // the profile culture; the other arguments are blanks, zeros or the current time.
            Session["CallCenterManagmentList"] = BLL.ProjectManager.FollowUpList(RbtFollowUps.SelectedValue, ((float)(0)), ProjectCode, "", "", "", "", "", SourceKey, "", "", "", "", GlobalDestinationKey, "", GlobalPatientCode, "", "", "", DTPDate.DateValue, System.DateTime.Now, System.DateTime.Now, "00", "", "", "", "", "", "", "", "", 0, "", "", Profile.Culture);
        }
        
        /// <summary>
        /// Binds the grid to the filtered and sorted session table and flags it for Anthem
        /// re-rendering.
        /// </summary>
        public void BindData() {
            this.GVFollowUpsManagment.DataSource = CurrentViewList;
            this.GVFollowUpsManagment.DataBind();
            this.GVFollowUpsManagment.UpdateAfterCallBack = true;
        }
        
        /// <summary>
        /// Sets column visibility and widths for the selected status. The width is reset to 1714
        /// pixels first, so repeated calls do not keep shrinking it.
        /// </summary>
        public void PositionnerColumnGrid() {
            GVFollowUpsManagment.Width = System.Web.UI.WebControls.Unit.Pixel(1714);
            PnllFilter.Width = System.Web.UI.WebControls.Unit.Pixel(1714);
            // Closed follow-ups show the modified-date column (index 6) and its filter.
            if ((RbtFollowUps.SelectedValue == "CLOSEDFUP")) {
                GVFollowUpsManagment.Columns[6].Visible = true;
                GVFollowUpsManagment.Columns[7].Visible = true;
                GVFollowUpsManagment.Columns[8].Visible = true;
                TxtFilterModifiedDate.Visible = true;
                ImgBtnFilter7.Visible = true;
                TxtFilterlSourceInformation.Visible = true;
                ImgBtnFilter8.Visible = true;
                TxtFilterInitialSourceInformation.Visible = true;
                ImgBtnFilter9.Visible = true;
                GVFollowUpsManagment.Columns[7].HeaderText = Resources.Projects.LblExecutedBy;
            }
            else {
                // Other statuses hide column 6 and narrow the grid and filter panel by 157 pixels:
                // 1714 − 157 = 1557. Column 7's header switches to the "will be executed by"
                // label.
                GVFollowUpsManagment.Width = System.Web.UI.WebControls.Unit.Pixel((System.Convert.ToInt32(GVFollowUpsManagment.Width.Value) - 157));
                PnllFilter.Width = System.Web.UI.WebControls.Unit.Pixel((System.Convert.ToInt32(PnllFilter.Width.Value) - 157));
                GVFollowUpsManagment.Columns[6].Visible = false;
                GVFollowUpsManagment.Columns[7].Visible = true;
                GVFollowUpsManagment.Columns[8].Visible = true;
                TxtFilterModifiedDate.Visible = false;
                ImgBtnFilter7.Visible = false;
                TxtFilterlSourceInformation.Visible = true;
                ImgBtnFilter8.Visible = true;
                TxtFilterInitialSourceInformation.Visible = true;
                ImgBtnFilter9.Visible = true;
                GVFollowUpsManagment.Columns[7].HeaderText = Resources.Projects.LblWillBeExecutedBy;
            }
            // Every control whose visibility may have changed is flagged so Anthem sends it back
            // after a callback.
            PnllFilter.UpdateAfterCallBack = true;
            TxtFilterModifiedDate.UpdateAfterCallBack = true;
            ImgBtnFilter7.UpdateAfterCallBack = true;
            TxtFilterlSourceInformation.UpdateAfterCallBack = true;
            ImgBtnFilter8.UpdateAfterCallBack = true;
            TxtFilterInitialSourceInformation.UpdateAfterCallBack = true;
            ImgBtnFilter9.UpdateAfterCallBack = true;
        }
        
        /// <summary>
        /// Rebinds and then restores the selection. SetNewIndexs turns the remembered row's
        /// position in the new table into page and row indexes, and InitializeSession applies them.
        /// </summary>
        public void FillGridViewFollowUpsManagment() {
            BindData();
            SetNewIndexs();
            PositionnerColumnGrid();
            // Session["CallCenterManagmentCurrentIndex"] must already hold an int, because the
            // unboxing cast throws on a missing entry.
            InitializeSession(((int)(Session["CallCenterManagmentCurrentIndex"])));
            FillLblCurrentItem();
        }
        
        /// <summary>
        /// Copies saved filter texts from the session object under "CallCenterManagmentFilter" back
        /// into the eight filter boxes when its Flag is set, and empties them otherwise. That
        /// session entry must exist, or the cast dereferences null.
        /// </summary>
        private void PositionFilterGridViewFollowUpsManagment() {
            if (((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).Flag) {
                TxtFilterDate.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).TmpFollowupDateLabel;
                FilterTextLabel.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).FollowupLabel;
                FilterTextStatus.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).FollowupStatus;
                TxtFilterPatientCode.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).PatientCode;
                TxtFilterDestinationInformation.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).DestinationInformation;
                TxtFilterlSourceInformation.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).SourceInformation;
                TxtFilterInitialSourceInformation.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).InitialSourceInformation;
                TxtFilterModifiedDate.Text = ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).TmpModifiedDateLabel;
            }
            else {
                TxtFilterDate.Text = "";
                FilterTextLabel.Text = "";
                FilterTextStatus.Text = "";
                TxtFilterPatientCode.Text = "";
                TxtFilterDestinationInformation.Text = "";
                TxtFilterlSourceInformation.Text = "";
                TxtFilterModifiedDate.Text = "";
                TxtFilterInitialSourceInformation.Text = "";
            }
        }
        
        /// <summary>
        /// Builds a DataView row filter over the full session list from the filter boxes. It saves
        /// the box texts for the next load, keeps the matching rows as the new current view, then
        /// sorts and rebinds.
        /// </summary>
        private void FilterGridViewFollowUpsManagment() {
            System.Data.DataView dv = new System.Data.DataView(((System.Data.DataTable)(Session["CallCenterManagmentList"])));
            // The expression starts as "1=1" so each helper can append a condition to a valid
            // expression. A box that adds nothing leaves the filter true for all rows.
            string expression = "1=1";
            expression = Objects.Commun.Commun.IsEqualsDate(TxtFilterDate, "FollowupDateLabel", expression);
            expression = Objects.Commun.Commun.IsEquals(TxtFilterPatientCode, "PatientCode", expression);
            expression = Objects.Commun.Commun.IsEquals(TxtFilterDestinationInformation, "DestinationInformation", expression);
            expression = Objects.Commun.Commun.IsEquals(FilterTextLabel, "FollowupLabel", expression);
            expression = Objects.Commun.Commun.IsEquals(FilterTextStatus, "FollowupStatus", expression);
            expression = Objects.Commun.Commun.IsEqualsNumber(FilterTextRetardNumber, "RetardNumber", expression);
            expression = Objects.Commun.Commun.IsEquals(TxtFilterlSourceInformation, "SourceInformation", expression);
            expression = Objects.Commun.Commun.IsEqualsDate(TxtFilterModifiedDate, "ModifiedDate", expression);
            expression = Objects.Commun.Commun.IsEquals(TxtFilterInitialSourceInformation, "InitialSourceInformation", expression);
            // Each helper receives the expression built so far and returns it, possibly extended
            // for its column. Date, number and text columns use different helpers.
            expression = Objects.Commun.Commun.IsEquals(TxtFilterEchantillonFlagCode, "EchantillonFlagCode", expression);
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).Flag = true;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).TmpFollowupDateLabel = TxtFilterDate.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).FollowupLabel = FilterTextLabel.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).FollowupStatus = FilterTextStatus.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).PatientCode = TxtFilterPatientCode.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).DestinationInformation = TxtFilterDestinationInformation.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).SourceInformation = TxtFilterlSourceInformation.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).TmpModifiedDateLabel = TxtFilterModifiedDate.Text;
            ((Objects.Projects.FollowUp)(Session["CallCenterManagmentFilter"])).InitialSourceInformation = TxtFilterInitialSourceInformation.Text;
            // ToTable copies the matching rows into a new table, so the full list in the session
            // stays untouched for the next filter.
            dv.RowFilter = expression;
            CurrentViewList = dv.ToTable();
            SortData();
            FillGridViewFollowUpsManagment();
        }
        
        /// <summary>
        /// Exports the rows currently shown after filtering and sorting, with the column layout
        /// chosen by the selected status. The grid is stored in Session["GridView"] for the export
        /// window. That window opens only when at least one row exists; otherwise an alert with the
        /// "no data" message is raised.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            System.Collections.Generic.List<Objects.Editions.EditionData> lstFollowExport = ListEdition(CurrentViewList);
            System.Collections.Generic.List<Objects.Editions.EditionFilter> filter = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), lstFollowExport, filter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVFollowUpsManagment;
            if ((lstFollowExport.Count != 0)) {
                Anthem.Manager.AddScriptForClientSideEval(string.Format(("gobjWin=window.open(\'/" + System.Web.HttpContext.Current.Session["SitePath"].ToString() + 
                        "/Modules/Editions/WebUI/ExportOption.aspx\',\'Option\',\'left=300,top=150,width=350,height=200,tool" +
                        "bar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0\');"), new object[0]));
            }
            else {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            }
        }
        
        /// <summary>
        /// Clears the user's temporary files, then names the export after the user name plus the
        /// part of the page title that follows the last ':' and its following character. For
        /// example, "Projets : Suivi" gives "user_Suivi". With no ':' the index is -1, so only the
        /// first character is skipped.
        /// </summary>
        private string GetFileName() {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            string name = Page.User.Identity.Name;
            if ((Page.Title.Length > 0)) {
                name = (name + ("_" + Page.Title.Substring((Page.Title.LastIndexOf(':') + 2))));
            }
            return name;
        }
        
        /// <summary>
        /// Chooses the report file for closed follow-ups or for the other statuses, resolved to a
        /// physical path under the site path.
        /// </summary>
        private string GetPath() {
            string LstrReport = "";
            if ((RbtFollowUps.SelectedValue == "CLOSEDFUP")) {
                LstrReport = System.Web.HttpContext.Current.Server.MapPath((("/" + Session["SitePath"].ToString()) + "/Reports/Projects/ClosedCallCenterManagmentList.rpt"));
            }
            else {
                LstrReport = System.Web.HttpContext.Current.Server.MapPath((("/" + Session["SitePath"].ToString()) + "/Reports/Projects/CallCenterManagmentList.rpt"));
            }
            return LstrReport;
        }
        
        /// <summary>
        /// Builds a title such as "P01 : &lt;status text&gt; &lt;for&gt; &lt;source label&gt;
        /// &lt;on&gt; 01/02/2024". For "OPENEDFUP" the date is introduced by the "for date at"
        /// label followed by ": ".
        /// </summary>
        private string GetTitle() {
            string lstrTitle = "";
            lstrTitle = ((((((ProjectCode + " : ") 
                        + (RbtFollowUps.SelectedItem.Text + " ")) 
                        + (Resources.Projects.LblFor + " ")) 
                        + (SourceLabel + " ")) 
                        + (Resources.Projects.LblLe + " ")) 
                        + DTPDate.DateValue.ToShortDateString());
            if ((RbtFollowUps.SelectedValue == "OPENEDFUP")) {
                lstrTitle = ((((((ProjectCode + " : ") 
                            + (RbtFollowUps.SelectedItem.Text + " ")) 
                            + (Resources.Projects.LblFor + " ")) 
                            + (SourceLabel + " ")) 
                            + (Resources.Projects.LblForDateAt + " ")) 
                            + (": " + DTPDate.DateValue.ToShortDateString()));
            }
            return lstrTitle;
        }
        
        /// <summary>
        /// Pairs each column header with the text typed in its filter box, in the same order as the
        /// DataField values built by ListEdition. The closed layout adds the modified-date entry.
        /// Both layouts end with column 10 paired with an empty text.
        /// </summary>
        private System.Collections.Generic.List<Objects.Editions.EditionFilter> LstFilter() {
            Objects.Projects.Project objProject = new Objects.Projects.Project();
            objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            System.Collections.Generic.List<Objects.Editions.EditionFilter> lstEditionFilter = new System.Collections.Generic.List<Objects.Editions.EditionFilter>();
            if ((RbtFollowUps.SelectedValue == "CLOSEDFUP")) {
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[1].HeaderText, TxtFilterDate.Text, Objects.Editions.ExportDataType.Menu));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[2].HeaderText, TxtFilterPatientCode.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[3].HeaderText, FilterTextLabel.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[4].HeaderText, FilterTextStatus.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[5].HeaderText, TxtFilterDestinationInformation.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[6].HeaderText, TxtFilterModifiedDate.Text, Objects.Editions.ExportDataType.Menu));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[7].HeaderText, TxtFilterlSourceInformation.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[8].HeaderText, TxtFilterInitialSourceInformation.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[10].HeaderText, ""));
            }
            else {
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[1].HeaderText, TxtFilterDate.Text, Objects.Editions.ExportDataType.Menu));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[2].HeaderText, TxtFilterPatientCode.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[3].HeaderText, FilterTextLabel.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[4].HeaderText, FilterTextStatus.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[5].HeaderText, TxtFilterDestinationInformation.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[7].HeaderText, TxtFilterlSourceInformation.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[8].HeaderText, TxtFilterInitialSourceInformation.Text));
                lstEditionFilter.Add(new Objects.Editions.EditionFilter(GVFollowUpsManagment.Columns[10].HeaderText, ""));
            }
            return lstEditionFilter;
        }
        
        /// <summary>
        /// Turns each row of the given table into an EditionData. For "CLOSEDFUP" it fills fields 1
        /// to 9, with field 6 holding the modified date converted to a short date. Other statuses
        /// fill fields 1 to 8. Field 10 always carries the profile theme.
        /// </summary>
        public System.Collections.Generic.List<Objects.Editions.EditionData> ListEdition(System.Data.DataTable lstData) {
            System.Collections.Generic.List<Objects.Editions.EditionData> lstSessionListExport = new System.Collections.Generic.List<Objects.Editions.EditionData>();
            Objects.Editions.EditionData objSessionListExport;
            foreach (DataRow dr in lstData.Rows) {
                objSessionListExport = new Objects.Editions.EditionData();
                if ((RbtFollowUps.SelectedValue == "CLOSEDFUP")) {
                    objSessionListExport.DataField1 = dr["FollowupDateLabel"].ToString();
                    objSessionListExport.DataField2 = dr["PatientCode"].ToString();
                    objSessionListExport.DataField3 = dr["FollowupLabel"].ToString();
                    objSessionListExport.DataField4 = dr["FollowupStatus"].ToString();
                    objSessionListExport.DataField5 = dr["DestinationInformation"].ToString();
                    // ModifiedDate must hold a string that Convert.ToDateTime can parse, or the
                    // export throws.
                    objSessionListExport.DataField6 = System.Convert.ToDateTime(dr["ModifiedDate"].ToString()).ToShortDateString();
                    objSessionListExport.DataField7 = dr["SourceInformation"].ToString();
                    objSessionListExport.DataField8 = dr["InitialSourceInformation"].ToString();
                    // An EchantillonFlagCode of exactly "1" exports "Oui"; any other value,
                    // including an empty one, exports "Non".
                    if ((dr["EchantillonFlagCode"].ToString() == "1")) {
                        objSessionListExport.DataField9 = "Oui";
                    }
                    else {
                        objSessionListExport.DataField9 = "Non";
                    }
                    objSessionListExport.DataField10 = Profile.Theme;
                }
                else {
                    objSessionListExport.DataField1 = dr["FollowupDateLabel"].ToString();
                    objSessionListExport.DataField2 = dr["PatientCode"].ToString();
                    objSessionListExport.DataField3 = dr["FollowupLabel"].ToString();
                    objSessionListExport.DataField4 = dr["FollowupStatus"].ToString();
                    objSessionListExport.DataField5 = dr["DestinationInformation"].ToString();
                    objSessionListExport.DataField6 = dr["SourceInformation"].ToString();
                    objSessionListExport.DataField7 = dr["InitialSourceInformation"].ToString();
                    if ((dr["EchantillonFlagCode"].ToString() == "1")) {
                        objSessionListExport.DataField8 = "Oui";
                    }
                    else {
                        objSessionListExport.DataField8 = "Non";
                    }
                    objSessionListExport.DataField10 = Profile.Theme;
                }
                lstSessionListExport.Add(objSessionListExport);
            }
            return lstSessionListExport;
        }
        
        private string GetFilterLabel() {
            return "";
        }
        
        private string GetFilterLabelForPDF() {
            return "";
        }
        
        /// <summary>
        /// Applies the filter boxes as they are typed now.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            FilterGridViewFollowUpsManagment();
        }
        
        /// <summary>
        /// First overwrites the boxes with the saved filter when its Flag is set, then filters.
        /// This reapplies the saved filter and drops any text not yet applied.
        /// </summary>
        protected void ImgBtnFilterTop_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();
        }
        
        /// <summary>
        /// Does nothing on the first page. Otherwise it decrements the saved page index and reloads
        /// the page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["CallCenterManagmentCurrentPageIndex"])) != 0)) {
                // Page precedante
                Session["CallCenterManagmentCurrentPageIndex"] = (((int)(Session["CallCenterManagmentCurrentPageIndex"])) - 1);
                FillPageGrid();
            }
        }
        
        /// <summary>
        /// Does nothing on the last page (PageCount − 1). Otherwise it moves the saved page index
        /// forward by one.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["CallCenterManagmentCurrentPageIndex"])) != (GVFollowUpsManagment.PageCount - 1))) {
                // Page suivante
                Session["CallCenterManagmentCurrentPageIndex"] = (((int)(Session["CallCenterManagmentCurrentPageIndex"])) + 1);
                FillPageGrid();
            }
        }
        
        /// <summary>
        /// Always jumps to the first page and selects its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            // Debut
            Session["CallCenterManagmentCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        
        /// <summary>
        /// Moves the selection up one row within the page. It does nothing on the first row or when
        /// nothing is selected (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if (((this.GVFollowUpsManagment.SelectedIndex != 0) 
                        && (this.GVFollowUpsManagment.SelectedIndex != -1))) {
                InitializeSession((this.GVFollowUpsManagment.SelectedIndex - 1));
            }
        }
        
        /// <summary>
        /// Moves the selection down one row within the page, stopping at the last row.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((this.GVFollowUpsManagment.SelectedIndex != (this.GVFollowUpsManagment.Rows.Count - 1))) {
                InitializeSession((this.GVFollowUpsManagment.SelectedIndex + 1));
            }
        }
        
        /// <summary>
        /// Jumps to the last page unless it is already showing.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((((int)(Session["CallCenterManagmentCurrentPageIndex"])) != (GVFollowUpsManagment.PageCount - 1))) {
                //fin
                Session["CallCenterManagmentCurrentPageIndex"] = (GVFollowUpsManagment.PageCount - 1);
                FillPageGrid();
            }
        }
        
        /// <summary>
        /// After a page change, selects the first row of the saved page. It then writes a 1-based
        /// status, for example PageIndex 2 of 5 shows "Page : 3 / 5". An empty grid shows the raw
        /// 0-based index instead.
        /// </summary>
        private void FillPageGrid() {
            InitializeSession(0);
            if ((GVFollowUpsManagment.Rows.Count == 0)) {
                LblStatus.Text = ((" Page : " 
                            + GVFollowUpsManagment.PageIndex.ToString()) 
                            + (" / " + GVFollowUpsManagment.PageCount.ToString()));
            }
            else {
                LblStatus.Text = ((" Page : " 
                            + (GVFollowUpsManagment.PageIndex + 1).ToString()) 
                            + (" / " + GVFollowUpsManagment.PageCount.ToString()));
            }
            FillLblCurrentItem();
        }
        
        /// <summary>
        /// Saves the date and the chosen status to the session so Page_Load and Consommation
        /// restore them. It then refetches the list for the new status and runs the usual filter
        /// and menu chain.
        /// </summary>
        protected void RbtFollowUps_SelectedIndexChanged(object sender, System.EventArgs e) {
            Session["DateValue"] = DTPDate.DateValue.ToShortDateString();
            Session["CurrentFollowUpStatusCode"] = RbtFollowUps.SelectedValue;
            if ((RbtFollowUps.Items.FindByValue(Session["CurrentFollowUpStatusCode"].ToString()) != null)) {
                RbtFollowUps.SelectedValue = Session["CurrentFollowUpStatusCode"].ToString();
            }
            InitializeSessionList();
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();
            FillMenuFollowUpsManagment();
        }
        
        /// <summary>
        /// Saves the new date, refetches the list for it, and reapplies the saved filters and menu.
        /// </summary>
        protected void DTPDate_OnSelectionChanged(object sender, System.Web.UI.WebControls.CommandEventArgs e) {
            Session["DateValue"] = DTPDate.DateValue.ToShortDateString();
            InitializeSessionList();
            PositionFilterGridViewFollowUpsManagment();
            FilterGridViewFollowUpsManagment();
            FillMenuFollowUpsManagment();
        }
        
        /// <summary>
        /// Shows "current item n / total", where n is GetIndex's result for the selected row plus
        /// one and the total is the row count of the filtered view. With no rows on the page it
        /// shows "0 / 0". The page status follows the same 0-based or 1-based rule as FillPageGrid.
        /// </summary>
        private void FillLblCurrentItem() {
            if ((GVFollowUpsManagment.Rows.Count > 0)) {
                LblNbrItem.Text = (((((Resources.Commun.LblCurrentItem + " ") 
                            + (Objects.Commun.Commun.GetIndex(GVFollowUpsManagment, GVFollowUpsManagment.SelectedIndex) + 1)) 
                            + " / ") 
                            + CurrentViewList.Rows.Count));
            }
            else {
                LblNbrItem.Text = (Resources.Commun.LblCurrentItem 
                            + " 0 / 0 ");
            }
            if ((this.GVFollowUpsManagment.Rows.Count == 0)) {
                this.LblStatus.Text = ((" Page : " 
                            + this.GVFollowUpsManagment.PageIndex.ToString()) 
                            + (" / " + this.GVFollowUpsManagment.PageCount.ToString()));
            }
            else {
                this.LblStatus.Text = ((" Page : " 
                            + (this.GVFollowUpsManagment.PageIndex + 1).ToString()) 
                            + (" / " + this.GVFollowUpsManagment.PageCount.ToString()));
            }
        }
        
        /// <summary>
        /// Turns the remembered row's absolute position in the current view into a page and a row.
        /// For example, position 23 with a page size of 10 gives row 3 on page 2. If the row is no
        /// longer present (-1), the saved indexes are left unchanged.
        /// </summary>
        public void SetNewIndexs() {
            int index = GetRowIndex();
            if ((index != -1)) {
                Session["CallCenterManagmentCurrentIndex"] = (index % GVFollowUpsManagment.PageSize);
                Session["CallCenterManagmentCurrentPageIndex"] = (index / GVFollowUpsManagment.PageSize);
            }
        }
        
        /// <summary>
        /// Returns the position of the first row whose ProjectCode, PatientCode and FormCode equal
        /// the session values, or -1 when no row matches.
        /// </summary>
        private int GetRowIndex() {
            int iRow = 0;
            foreach (DataRow dr in CurrentViewList.Rows) {
                if (((dr["ProjectCode"].ToString() == ProjectCode) 
                            && ((dr["PatientCode"].ToString() == PatientCode) 
                            && (dr["FormCode"].ToString() == FormCode)))) {
                    return iRow;
                }
                iRow++;
            }
            return -1;
        }
        
        /// <summary>
        /// Sorts by the column and direction kept on the session object under
        /// "FollowUpsManagmentFilter", giving a sort string such as "FollowupDateLabel asc".
        /// ToTable then stores a sorted copy, so the order holds when the grid binds to
        /// CurrentViewList.
        /// </summary>
        private void SortData() {
            System.Data.DataView dv = CurrentViewList.DefaultView;
            dv.Sort = (((Objects.Projects.FollowUp)(Session["FollowUpsManagmentFilter"])).SortColumn + (" " + ((Objects.Projects.FollowUp)(Session["FollowUpsManagmentFilter"])).SortDirection));
            CurrentViewList = dv.ToTable();
        }
    }
}
