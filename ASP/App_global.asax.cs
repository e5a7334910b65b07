/*
 * Handles application, request and session lifecycle events for the web application. On each
 * request it maps TextBox controls to MultiLineTextBoxAdapter in the requesting browser's adapter
 * table. When a session starts it seeds the session dictionary with defaults for many screens:
 * empty lists and DataTables, blank filter objects, zeroed index and page counters, sort settings
 * and empty context codes. Pages then read and overwrite these entries by key. When a session ends
 * it looks up the user named in CurrentUser and, if that user is still marked connected, stores
 * the logout time and clears the flag.
 */
namespace ASP {
    using System;
    using System.Collections.Generic;
    using System.Configuration;
    using System.Data;
    using System.Web;
    using System.Web.Caching;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// Application class whose conventionally named handlers (Application_Start,
    /// Application_BeginRequest, Session_Start and so on) ASP.NET binds by name. ASP.NET may create
    /// several instances and pool them, one serving each request at a time, so instance fields are
    /// not shared between requests while static ones are.
    /// </summary>
    [CompilerGlobalScope()]
    public class global_asax : System.Web.HttpApplication {
        
        /// <summary>
        /// Static, so it is shared by all pooled instances; the first constructed instance sets it
        /// to true and nothing shown resets it.
        /// </summary>
        private static bool __initialized;
        
        /// <summary>
        /// Bound by name and left empty, so application startup does no extra work here.
        /// </summary>
        private void Application_Start(object sender, System.EventArgs e) {
        }
        
        // Mono keys the browser's adapters by control type (ASP.NET by type name).
        private void Application_BeginRequest(object sender, System.EventArgs e) {
            // Runs on every request because the adapter table belongs to that request's browser
            // capabilities. The table is indexed by key, so repeated assignment overwrites the
            // same entry rather than adding another. Any TextBox on the page then renders through
            // MultiLineTextBoxAdapter.
            this.Request.Browser.Adapters[typeof(System.Web.UI.WebControls.TextBox)] = typeof(MultiLineTextBoxAdapter);
        }

        /// <summary>
        /// Bound by name; application shutdown does nothing here.
        /// </summary>
        private void Application_End(object sender, System.EventArgs e) {
        }
        
        /// <summary>
        /// Bound by name with an empty body, so unhandled errors get no handling at this level and
        /// fall through to the platform's default error processing.
        /// </summary>
        private void Application_Error(object sender, System.EventArgs e) {
        }
        
        /// <summary>
        /// Runs once when a new session is created, before the page code for that request, so every
        /// key below exists when pages first read it. Pages fetch these values by exact key string
        /// and cast them back, so renaming a key or changing the stored type here breaks those
        /// readers. When a key is written more than once, the last write is the value a page sees.
        /// If session state is moved out of process, each object stored here must be serializable.
        /// </summary>
        private void Session_Start(object sender, System.EventArgs e) {
            // Holds an empty DataSet, with no tables, for the Excel-related screen to fill.
            this.Session["DataSetExcel"] = new System.Data.DataSet();
            // Two separate FormDataHeader instances are stored, so the normal and exceptional
            // flows never share one object.
            this.Session["FormDataHeader"] = new Objects.Projects.FormDataHeader();
            this.Session["FormDataHeaderExceptional"] = new Objects.Projects.FormDataHeader();
            this.Session["IsFormLoaded"] = false;
            // The second write wins, so IsFormLoaded starts as true.
            this.Session["IsFormLoaded"] = true;
            this.Session["IsFirstLoad"] = false;
            // IsFirstLoad is written three times in this method; the write further down, setting
            // false, is the final one, so a new session sees false.
            this.Session["IsFirstLoad"] = true;
            this.Session["ReferencementFlag"] = false;
            this.Session["DateValue"] = new System.DateTime();
            // DateValue first holds default(DateTime), which is DateTime.MinValue, and is then
            // replaced here, so it ends up as the server's local time at session creation.
            this.Session["DateValue"] = System.DateTime.Now;
            // Stored as the enum name string, so readers compare against "Descending" or parse it
            // back rather than casting to SortDirection.
            this.Session["RefSortDirection"] = System.Web.UI.WebControls.SortDirection.Descending.ToString();
            this.Session["IsOnlyOpened"] = false;
            // The later write wins, so IsOnlyOpened starts as true.
            this.Session["IsOnlyOpened"] = true;
            this.Session["Top"] = "";
            this.Session["TreeViewState"] = new System.Collections.Generic.List<string>();
            // The follow-up status defaults to the code "FUP" instead of an empty string.
            this.Session["CurrentFollowUpStatusCode"] = "FUP";
            this.Session["LastPatientAdded"] = "";
            this.Session["CurrentModule"] = "";
            this.Session["CurrentProjectCode"] = "";
            this.Session["CurrentPlanCode"] = "";
            this.Session["CurrentFormCode"] = "";
            this.Session["CurrentEmittedRoleCode"] = "";
            this.Session["CurrentReceivedRoleCode"] = "";
            this.Session["CurrentPatientCode"] = "";
            this.Session["CurrentSourceKey"] = "";
            this.Session["CurrentDestinationKey"] = "";
            // Session_End uses this entry to find the user to mark as logged out. It stays an
            // empty string until something else stores a user name in it.
            this.Session["CurrentUser"] = "";
            this.Session["IsFirstLoad"] = false;
            this.Session["Message"] = new Objects.Messages.Message();
            // AppSettings returns null for a missing key, so without a SitePath entry this
            // ToString throws NullReferenceException, and the keys after this line are never set
            // for the session.
            this.Session["SitePath"] = System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString();
            // Stored as a boxed int, so readers must unbox it as int.
            this.Session["PopPupReturnCode"] = 0;
            // The edition screen's treatment code defaults to "MNUTREAT".
            this.Session["EditionTreat"] = "MNUTREAT";
            this.Session["EditionTitle"] = "";
            this.Session["FilterLabelPdf"] = "";
            this.Session["FilterLabel"] = "";
            this.Session["Title"] = "";
            this.Session["FileName"] = "";
            this.Session["Numtraitement"] = "";
            this.Session["PreviousPath"] = "";
            // A shared DataTable with no columns; pages that use it must define its schema
            // themselves.
            this.Session["DataTable"] = new System.Data.DataTable();
            this.Session["MnuUserAhthorizationList"] = new System.Collections.Generic.List<Objects.Users.TreatmentAuthorization>();
            this.Session["MnuUserAhthorization"] = new Objects.Users.TreatmentAuthorization();
            this.Session["MnuReferenceList"] = new System.Collections.Generic.List<Objects.Commun.Reference>();
            this.Session["MnuTreatmentList"] = new System.Collections.Generic.List<Objects.Commun.Treatment>();
            this.Session["keyworderence"] = "";
            this.Session["KeyWord"] = "";
            // From here on, most screens get a matching set of keys: a CurrentIndex and a
            // CurrentPageIndex starting at 0, an empty List of the screen's object type, and a
            // Filter holding a fresh default object. Many also get a DetailNumControl starting at
            // 0 and some a CurrentImage. A new screen needs its keys added here so its first read
            // is not null.
            this.Session["ReferenceCurrentIndex"] = 0;
            this.Session["ReferenceKeyWordList"] = new System.Collections.Generic.List<Objects.Commun.Reference>();
            this.Session["ModuleList"] = new System.Collections.Generic.List<Objects.Commun.Reference>();
            this.Session["ReferenceList"] = new System.Collections.Generic.List<Objects.Commun.Reference>();
            this.Session["ReferenceFilter"] = new Objects.Commun.Reference();
            this.Session["ReferenceDetailNumControl"] = 0;
            this.Session["ReferenceCurrentPageIndex"] = 0;
            // AllReferenceList is a separate list from ReferenceList, so a page can keep an
            // unfiltered collection next to the displayed one.
            this.Session["AllReferenceList"] = new System.Collections.Generic.List<Objects.Commun.Reference>();
            this.Session["ReferencielCurrentIndex"] = 0;
            this.Session["ReferencielKeyWordList"] = new System.Collections.Generic.List<Objects.Commun.Referenciel>();
            this.Session["ReferencielList"] = new System.Collections.Generic.List<Objects.Commun.Referenciel>();
            this.Session["ReferencielFilter"] = new Objects.Commun.Referenciel();
            this.Session["IsSortedByCreatedDate"] = false;
            // Both writes store false, so IsSortedByCreatedDate starts as false.
            this.Session["IsSortedByCreatedDate"] = false;
            this.Session["ReferencielDetailNumControl"] = 0;
            this.Session["ReferencielCurrentPageIndex"] = 0;
            this.Session["AllReferencielList"] = new System.Collections.Generic.List<Objects.Commun.Referenciel>();
            this.Session["TreatmentCurrentIndex"] = 0;
            this.Session["TreatmentList"] = new System.Collections.Generic.List<Objects.Commun.Treatment>();
            this.Session["TreatmentFilter"] = new Objects.Commun.Treatment();
            this.Session["TreatmentDetailNumControl"] = 0;
            this.Session["TreatmentCurrentPageIndex"] = 0;
            this.Session["InterveningCurrentIndex"] = 0;
            this.Session["InterveningList"] = new System.Collections.Generic.List<Objects.Commun.Intervening>();
            this.Session["InterveningFilter"] = new Objects.Commun.Intervening();
            this.Session["InterveningDetailNumControl"] = 0;
            this.Session["InterveningCurrentPageIndex"] = 0;
            this.Session["InterveningCurrentImage"] = 0;
            // The intervening grid starts sorted by "Name" in "Ascending" order, stored as strings
            // like the other sort settings.
            this.Session["InterveningSortExpression"] = "Name";
            this.Session["InterveningSortDirection"] = System.Web.UI.WebControls.SortDirection.Ascending.ToString();
            this.Session["InterveningFindCurrentIndex"] = 0;
            this.Session["InterveningFindList"] = new System.Collections.Generic.List<Objects.Commun.FindIntervening>();
            this.Session["InterveningFindAcceptedList"] = new System.Collections.Generic.List<Objects.Commun.FindIntervening>();
            this.Session["InterveningFindFilter"] = new Objects.Commun.FindIntervening();
            this.Session["InterveningFindDetailNumControl"] = 0;
            this.Session["InterveningFindCurrentPageIndex"] = 0;
            this.Session["IsInterveningCheckAll"] = false;
            // The panel and button flags start with the test panel and collapse button shown, and
            // the grid and show button hidden.
            this.Session["InterveningPanelTest"] = true;
            this.Session["InterveningPanelGrid"] = false;
            this.Session["InterveningPanelHeight"] = 0;
            // A height stored as a CSS length string, not a number, so it can be assigned straight
            // to a style value.
            this.Session["InterveningHeightDiv"] = "310px";
            this.Session["InterveningBtnCollapse"] = true;
            this.Session["InterveningBtnShow"] = false;
            this.Session["AddresseCurrentIndex"] = 0;
            this.Session["AddresseList"] = new System.Collections.Generic.List<Objects.Commun.Addresses>();
            this.Session["AddresseFilter"] = new Objects.Commun.Addresses();
            this.Session["AddresseDetailNumControl"] = 0;
            this.Session["ParameterCurrentIndex"] = 0;
            this.Session["ParameterList"] = new System.Collections.Generic.List<Objects.Commun.Setting>();
            this.Session["ParameterFilter"] = new Objects.Commun.Setting();
            this.Session["ParameterDetailNumControl"] = 0;
            this.Session["ParameterCurrentPageIndex"] = 0;
            this.Session["TraceList"] = new System.Collections.Generic.List<Objects.Commun.Trace>();
            this.Session["TraceCurrentIndex"] = 0;
            this.Session["TraceCurrentPageIndex"] = 0;
            this.Session["TraceFilter"] = new Objects.Commun.Trace();
            // Holds a list of User objects, not a single user, so readers must cast to List<User>.
            this.Session["ConnectedUser"] = new System.Collections.Generic.List<Objects.Users.User>();
            this.Session["UserList"] = new System.Collections.Generic.List<Objects.Users.User>();
            this.Session["UserFilter"] = new Objects.Users.User();
            this.Session["UserCurrentIndex"] = 0;
            this.Session["UserDetailNumControl"] = 0;
            this.Session["UserOptionNumControl"] = 0;
            this.Session["UserCurrentPageIndex"] = 0;
            this.Session["AuthorizationList"] = new System.Collections.Generic.List<Objects.Users.TreatmentAuthorization>();
            this.Session["TreatmentAuthorisedList"] = new System.Collections.Generic.List<Objects.Users.TreatmentAuthorization>();
            this.Session["TreatmentAuthorisedFilter"] = new Objects.Users.TreatmentAuthorization();
            this.Session["TreatmentAuthorisedCurrentIndex"] = 0;
            this.Session["TreatmentAuthorisedDetailNumControl"] = 0;
            this.Session["GeographicalSectorCurrentIndex"] = 0;
            this.Session["GeographicalSectorList"] = new System.Collections.Generic.List<Objects.Projects.GeographicalSector>();
            this.Session["GeographicalSectorFilter"] = new Objects.Projects.GeographicalSector();
            this.Session["GeographicalSectorDetailNumControl"] = 0;
            this.Session["GeographicalSectorCurrentPageIndex"] = 0;
            this.Session["ProductCurrentIndex"] = 0;
            this.Session["ProductList"] = new System.Collections.Generic.List<Objects.Projects.Product>();
            this.Session["ProductFilter"] = new Objects.Projects.Product();
            this.Session["ProductDetailNumControl"] = 0;
            this.Session["ProductDetailBasNumControl"] = 0;
            this.Session["ProductCurrentImage"] = 0;
            this.Session["ProductCurrentPageIndex"] = 0;
            this.Session["ProjectCurrentIndex"] = 0;
            this.Session["ProjectList"] = new System.Collections.Generic.List<Objects.Projects.Project>();
            this.Session["ProjectCodeList"] = new System.Collections.Generic.List<Objects.Projects.Project>();
            this.Session["ProjectFilter"] = new Objects.Projects.Project();
            this.Session["ProjectDetailNumControl"] = 0;
            this.Session["ProjectDetailBasNumControl"] = 0;
            this.Session["ProjectCurrentImage"] = 0;
            this.Session["ProjectCurrentPageIndex"] = 0;
            this.Session["QuestionLibraryCurrentIndex"] = 0;
            this.Session["QuestionLibraryList"] = new System.Collections.Generic.List<Objects.Projects.Question>();
            this.Session["QuestionLibraryFilter"] = new Objects.Projects.Question();
            this.Session["QuestionLibraryDetailNumControl"] = 0;
            this.Session["QuestionLibraryCurrentImage"] = 0;
            this.Session["QuestionLibraryCurrentPageIndex"] = 0;
            this.Session["ChoixList"] = new System.Collections.Generic.List<Objects.Projects.QuestionChoice>();
            this.Session["TempChoiceList"] = new System.Collections.Generic.List<Objects.Projects.QuestionChoice>();
            this.Session["TempObjQuestionChoice"] = new Objects.Projects.QuestionChoice();
            this.Session["MedicalStructCurrentIndex"] = 0;
            this.Session["MedicalStructList"] = new System.Collections.Generic.List<Objects.Projects.MedicalStruct>();
            this.Session["MedicalStructFilter"] = new Objects.Projects.MedicalStruct();
            this.Session["MedicalStructDetailNumControl"] = 0;
            this.Session["MedicalStructCurrentPageIndex"] = 0;
            this.Session["DocumentCurrentIndex"] = 0;
            this.Session["DocumentList"] = new System.Collections.Generic.List<Objects.Projects.Document>();
            this.Session["DocumentFilter"] = new Objects.Projects.Document();
            this.Session["DocumentDetailNumControl"] = 0;
            // The document screen defaults to the "PROJECT" document type.
            this.Session["DocumentType"] = "PROJECT";
            this.Session["DocumentCurrentPageIndex"] = 0;
            this.Session["ActionCurrentIndex"] = 0;
            this.Session["ActiontList"] = new System.Collections.Generic.List<Objects.Projects.ActionBelvonia>();
            this.Session["ActionFilter"] = new Objects.Projects.ActionBelvonia();
            this.Session["ActionDetailNumControl"] = 0;
            this.Session["ActionCurrentImage"] = 0;
            // Starts false; pages set it once they have built a form.
            this.Session["IsFormGenerated"] = false;
            this.Session["ActionCurrentPageIndex"] = 0;
            this.Session["PatientCurrentIndex"] = 0;
            this.Session["PatientList"] = new System.Collections.Generic.List<Objects.Projects.Patient>();
            this.Session["PatientFilter"] = new Objects.Projects.Patient();
            this.Session["PatientDetailNumControl"] = 0;
            // The patient grid starts sorted by "PatientCode", descending.
            this.Session["PatientSortExpression"] = "PatientCode";
            this.Session["PatientSortDirection"] = System.Web.UI.WebControls.SortDirection.Descending.ToString();
            this.Session["PatientResponsibilitieCurrentIndex"] = 0;
            this.Session["PatientResponsibilitieList"] = new System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>();
            this.Session["PatientResponsibilitieFilter"] = new Objects.Projects.PatientResponsibilitie();
            this.Session["PatientCurrentPageIndex"] = 0;
            this.Session["FormDetailList"] = new System.Collections.Generic.List<Objects.Projects.FormDetail>();
            this.Session["EventCurrentIndex"] = 0;
            this.Session["EventList"] = new System.Collections.Generic.List<Objects.Projects.Event>();
            this.Session["EventFilter"] = new Objects.Projects.Event();
            this.Session["EventDetailNumControl"] = 0;
            this.Session["EventCurrentImage"] = 0;
            this.Session["EventCurrentPageIndex"] = 0;
            // The event grid starts sorted by "CreatedDate", descending, so the newest events come
            // first.
            this.Session["EventSortExpression"] = "CreatedDate";
            this.Session["EventSortDirection"] = System.Web.UI.WebControls.SortDirection.Descending.ToString();
            this.Session["ProjectInterveningCurrentIndex"] = 0;
            this.Session["ProjectInterveningList"] = new System.Collections.Generic.List<Objects.Projects.ProjectActor>();
            this.Session["ProjectInterveningFilter"] = new Objects.Projects.ProjectActor();
            this.Session["ProjectInterveningDetailNumControl"] = 0;
            this.Session["ProjectInterveningCurrentImage"] = 0;
            this.Session["ProjectInterveningCurrentPageIndex"] = 0;
            this.Session["WorkPlaceCurrentIndex"] = 0;
            this.Session["WorkPlaceList"] = new System.Collections.Generic.List<Objects.Projects.WorkPlace>();
            this.Session["WorkPlaceFilter"] = new Objects.Projects.WorkPlace();
            this.Session["WorkPlaceDetailNumControl"] = 0;
            // No doctor is selected at session start.
            this.Session["SelectedDoctor"] = "";
            this.Session["WorkPlaceCurrentPageIndex"] = 0;
            this.Session["UserReplacementCurrentIndex"] = 0;
            this.Session["UserReplacementList"] = new System.Collections.Generic.List<Objects.Projects.HeritageAcces>();
            this.Session["UserReplacementFilter"] = new Objects.Projects.HeritageAcces();
            this.Session["UserReplacementNumControl"] = 0;
            this.Session["UserReplacementCurrentPageIndex"] = 0;
            this.Session["FollowUpsManagmentCurrentIndex"] = 0;
            // Unlike most keys ending in List, this one holds a DataTable, so readers must cast to
            // DataTable. The same holds for the call-center, exceptional follow-up, visibility
            // follow-up and send lists below.
            this.Session["FollowUpsManagmentList"] = new System.Data.DataTable();
            this.Session["FollowUpsManagmentFilter"] = new Objects.Projects.FollowUp();
            this.Session["FollowUpsManagmentDetailNumControl"] = 0;
            this.Session["FollowUpsManagmentCurrentPageIndex"] = 0;
            this.Session["CallCenterManagmentCurrentIndex"] = 0;
            this.Session["CallCenterManagmentList"] = new System.Data.DataTable();
            this.Session["CallCenterManagmentFilter"] = new Objects.Projects.FollowUp();
            this.Session["CallCenterManagmentDetailNumControl"] = 0;
            this.Session["CallCenterManagmentCurrentPageIndex"] = 0;
            this.Session["FollowUpsExceptionalManagmentCurrentIndex"] = 0;
            this.Session["FollowUpsExceptionalManagmentList"] = new System.Data.DataTable();
            this.Session["FollowUpsExceptionalManagmentFilter"] = new Objects.Projects.FollowUp();
            this.Session["FollowUpsExceptionalManagmentDetailNumControl"] = 0;
            this.Session["FollowUpsExceptionalManagmentCurrentPageIndex"] = 0;
            this.Session["PaverExceptionalList"] = new System.Collections.Generic.List<Objects.Projects.Paver>();
            this.Session["VisibilityInterveningCurrentIndex"] = 0;
            this.Session["VisibilityInterveningList"] = new System.Collections.Generic.List<Objects.Commun.Intervening>();
            this.Session["VisibilityInterveningFilter"] = new Objects.Commun.Intervening();
            this.Session["VisibilityInterveningCurrentPageIndex"] = 0;
            this.Session["VisibilityMedicalStructCurrentIndex"] = 0;
            this.Session["VisibilityMedicalStructList"] = new System.Collections.Generic.List<Objects.Projects.MedicalStruct>();
            this.Session["VisibilityMedicalStructFilter"] = new Objects.Projects.MedicalStruct();
            this.Session["VisibilityWorkPlaceCurrentPageIndex"] = 0;
            this.Session["InterveningWorkPlaceCurrentIndex"] = 0;
            // The intervening workplace list and filter hold MedicalStruct objects, not WorkPlace
            // objects.
            this.Session["InterveningWorkPlaceList"] = new System.Collections.Generic.List<Objects.Projects.MedicalStruct>();
            this.Session["InterveningWorkPlaceFilter"] = new Objects.Projects.MedicalStruct();
            this.Session["VisibilityPatientCurrentIndex"] = 0;
            this.Session["VisibilityPatientList"] = new System.Collections.Generic.List<Objects.Projects.Patient>();
            this.Session["VisibilityPatientFilter"] = new Objects.Projects.Patient();
            this.Session["VisibilityPatientCurrentPageIndex"] = 0;
            this.Session["VisibilityFormHeaderCurrentIndex"] = 0;
            this.Session["VisibilityFormHeaderList"] = new System.Collections.Generic.List<Objects.Projects.FormHeader>();
            this.Session["VisibilityFormHeaderFilter"] = new Objects.Projects.FormHeader();
            this.Session["VisibilityFormCurrentPageIndex"] = 0;
            this.Session["VisibilityFollowUpsCurrentIndex"] = 0;
            this.Session["VisibilityFollowUpsList"] = new System.Data.DataTable();
            this.Session["VisibilityFollowUpsFilter"] = new Objects.Projects.FollowUp();
            this.Session["VisibilityFollowUpCurrentPageIndex"] = 0;
            this.Session["VisibilityEventCurrentIndex"] = 0;
            this.Session["VisibilityEventList"] = new System.Collections.Generic.List<Objects.Projects.Event>();
            this.Session["VisibilityEventFilter"] = new Objects.Projects.Event();
            this.Session["VisibilityEventCurrentPageIndex"] = 0;
            this.Session["VisibilityPriseEnChargeCurrentPageIndex"] = 0;
            this.Session["VisibilitySectorCurrentPageIndex"] = 0;
            this.Session["VisibilityQuotasPatientCurrentPageIndex"] = 0;
            this.Session["NumControl"] = 0;
            this.Session["ProductCompositionCurrentIndex"] = 0;
            this.Session["ProductCompositionList"] = new System.Collections.Generic.List<Objects.Projects.ProductComposition>();
            this.Session["ProductCompositionFilter"] = new Objects.Projects.ProductComposition();
            this.Session["ProductCompositionDetailNumControl"] = 0;
            this.Session["ProductCompositionCurrentPageIndex"] = 0;
            this.Session["EventReportCurrentIndex"] = 0;
            this.Session["EventReportList"] = new System.Collections.Generic.List<Objects.Projects.EventReport>();
            this.Session["EventReportFilter"] = new Objects.Projects.EventReport();
            this.Session["EventReportDetailNumControl"] = 0;
            this.Session["EventReportCurrentPageIndex"] = 0;
            // EventReportSelected is a separate empty list, so selected reports are kept apart
            // from the full EventReportList.
            this.Session["EventReportSelected"] = new System.Collections.Generic.List<Objects.Projects.EventReport>();
            // The export options start with no export type and every flag set to false.
            this.Session["SelectedExportType"] = "";
            this.Session["SelectedIsJoin"] = false;
            this.Session["SelectedIsColor"] = false;
            this.Session["SelectedIsEmpty"] = false;
            this.Session["SelectedIsSaveCopy"] = false;
            this.Session["EventReportDetailCurrentIndex"] = 0;
            this.Session["EventReportDetailList"] = new System.Collections.Generic.List<Objects.Projects.EventReportsDetail>();
            this.Session["EventReportDetailEffetList"] = new System.Collections.Generic.List<Objects.Projects.EventReportsDetail>();
            this.Session["EventReportDetailFilter"] = new Objects.Projects.EventReportsDetail();
            this.Session["EventReportDetailDetailNumControl"] = 0;
            this.Session["EventReportDetailCurrentPageIndex"] = 0;
            this.Session["PaverList"] = new System.Collections.Generic.List<Objects.Projects.Paver>();
            this.Session["QuotasHeaderCurrentIndex"] = 0;
            this.Session["QuotasHeaderList"] = new System.Collections.Generic.List<Objects.Projects.QuotasHeader>();
            this.Session["QuotasHeaderFilter"] = new Objects.Projects.QuotasHeader();
            this.Session["QuotasHeaderSelected"] = new System.Collections.Generic.List<Objects.Projects.QuotasHeader>();
            // QuotasHeaderFilter is assigned a second time, so the instance stored here replaces
            // the one from a few lines above.
            this.Session["QuotasHeaderFilter"] = new Objects.Projects.QuotasHeader();
            this.Session["QuotasHeaderCurrentPageIndex"] = 0;
            this.Session["QuotasDetailCurrentIndex"] = 0;
            this.Session["QuotasDetailList"] = new System.Collections.Generic.List<Objects.Projects.QuotasDetail>();
            this.Session["QuotasDetailFilter"] = new Objects.Projects.QuotasDetail();
            this.Session["QuotasDetailNumControl"] = 0;
            // The later write wins, so QuotasDetailNumControl starts at 3 rather than the 0 that
            // the other NumControl keys start with.
            this.Session["QuotasDetailNumControl"] = 3;
            this.Session["QuotasDetailCurrentPageIndex"] = 0;
            this.Session["QuotasPatientCurrentIndex"] = 0;
            this.Session["QuotasPatientList"] = new System.Collections.Generic.List<Objects.Projects.QuotasPatient>();
            this.Session["QuotasPatientFilter"] = new Objects.Projects.QuotasPatient();
            this.Session["QuotasPatientCurrentPageIndex"] = 0;
            this.Session["CancelQuotasPatientCurrentIndex"] = 0;
            this.Session["CancelQuotasPatientList"] = new System.Collections.Generic.List<Objects.Projects.QuotasPatient>();
            this.Session["CancelQuotasPatientFilter"] = new Objects.Projects.QuotasPatient();
            this.Session["CancelQuotasPatientCurrentPageIndex"] = 0;
            this.Session["LunchCurrentIndex"] = 0;
            // LunchList holds Batch objects.
            this.Session["LunchList"] = new System.Collections.Generic.List<Objects.Interfaces.Batch>();
            this.Session["TaskCurrentIndex"] = 0;
            this.Session["TaskList"] = new System.Collections.Generic.List<Objects.Interfaces.Task>();
            this.Session["TaskCurrentPageIndex"] = 0;
            this.Session["TaskFilter"] = new Objects.Interfaces.Task();
            this.Session["TaskCurrentPageIndexDetailNumControl"] = 0;
            this.Session["SuivieTaskCurrentIndex"] = 0;
            this.Session["SuivieTaskList"] = new System.Collections.Generic.List<Objects.Interfaces.Task>();
            this.Session["SuivieTaskCurrentPageIndex"] = 0;
            this.Session["SuivieTaskFilter"] = new Objects.Interfaces.Task();
            this.Session["SuivieTaskCurrentPageIndexDetailNumControl"] = 0;
            this.Session["DataErrorCurrentIndex"] = 0;
            this.Session["DataErrorList"] = new System.Collections.Generic.List<Objects.Interfaces.DataError>();
            this.Session["DataErrorCurrentPageIndex"] = 0;
            this.Session["DataErrorFilter"] = new Objects.Interfaces.DataError();
            this.Session["DataErrorCurrentPageIndexDetailNumControl"] = 0;
            // Another DataTable-valued key; the error detail grid reads it as a table.
            this.Session["DataErrorsDetailList"] = new System.Data.DataTable();
            this.Session["DataDetailErrorCurrentIndex"] = 0;
            this.Session["DataDetailErrorCurrentPageIndex"] = 0;
            this.Session["ReportBatchCurrentIndex"] = 0;
            this.Session["ReportBatchList"] = new System.Collections.Generic.List<Objects.Interfaces.ReportBatch>();
            this.Session["ReportBatchCurrentPageIndex"] = 0;
            this.Session["ClassificationList"] = new System.Collections.Generic.List<Objects.Projects.Classification>();
            this.Session["ClassificationListAll"] = new System.Collections.Generic.List<Objects.Projects.Classification>();
            this.Session["ProjectActorList"] = new System.Collections.Generic.List<Objects.Projects.ProjectActor>();
            this.Session["FollowUpSendList"] = new System.Data.DataTable();
            this.Session["FollowUpSendCurrentPageIndex"] = 0;
            this.Session["FollowUpSendCurrentIndex"] = 0;
            this.Session["MulticriteriaSearchResultList"] = new System.Collections.Generic.List<Objects.Projects.MulticriteriaSearchResult>();
            // The statistics and report screens below only track paging, so each gets just a page
            // index and a row index, both starting at 0.
            this.Session["NbInclusionPatientCurrentPageIndex"] = 0;
            this.Session["NbInclusionPatientCurrentIndex"] = 0;
            this.Session["DetailNbInclusionCurrentPageIndex"] = 0;
            this.Session["DetailNbInclusionCurrentIndex"] = 0;
            this.Session["StatistiqueByEventTypeCurrentPageIndex"] = 0;
            this.Session["StatistiqueByEventTypeCurrentIndex"] = 0;
            this.Session["NbALLEffectedVisiteHorsV0CurrentPageIndex"] = 0;
            this.Session["NbALLEffectedVisiteHorsV0CurrentIndex"] = 0;
            this.Session["NbFupEffectedByCordinatorCurrentPageIndex"] = 0;
            this.Session["NbFupEffectedByCordinatorCurrentIndex"] = 0;
            this.Session["NbALLEffectedVisiteCurrentPageIndex"] = 0;
            this.Session["NbALLEffectedVisiteCurrentIndex"] = 0;
            this.Session["FollowUpInDayCurrentPageIndex"] = 0;
            this.Session["FollowUpInDayCurrentIndex"] = 0;
            this.Session["ActivityRepportCurrentPageIndex"] = 0;
            this.Session["ActivityRepportCurrentIndex"] = 0;
            this.Session["EchantillonsByPatientCurrentPageIndex"] = 0;
            this.Session["EchantillonsByPatientCurrentIndex"] = 0;
            this.Session["EchantillonsByDoctorCurrentPageIndex"] = 0;
            this.Session["EchantillonsByDoctorCurrentIndex"] = 0;
            this.Session["EchantillonsCalculeByDoctorCurrentPageIndex"] = 0;
            this.Session["EchantillonsCalculeByDoctorCurrentIndex"] = 0;
            this.Session["ActivityRepportByEffetCurrentPageIndex"] = 0;
            this.Session["ActivityRepportByEffetCurrentIndex"] = 0;
        }

        /// <summary>
        /// Raised when a session times out or is abandoned. That happens outside any request, so
        /// only Session may be used here, not Request or Response. ASP.NET raises this event only
        /// for the in-process session state mode.
        /// </summary>
        private void Session_End(object sender, System.EventArgs e) {
            // Every exception from the lookup or the update is caught and discarded, so a failed
            // logout update never stops session teardown.
            try {
                Objects.Users.User usr = new Objects.Users.User();
                // Looks up the user by the UserName field with the "FR" argument. If CurrentUser
                // has been removed from the session, ToString on null throws, and the empty catch
                // absorbs it.
                usr = BLL.UserManager.UsersGet("UserName", this.Session["CurrentUser"].ToString(), "FR");
                // Only a user still flagged as connected is updated; otherwise no write is made.
                if (usr.IsConnected) {
                    // The logout time is the server's local time at the moment the session ends,
                    // not the user's last request, so it can lag by up to the session timeout.
                    usr.LastLogoutDate = DateTime.Now;
                    usr.IsConnected = false;
                    // Persists the changed LastLogoutDate and IsConnected values through the user
                    // manager.
                    BLL.UserManager.UsersConnectionUpdate(usr);
                }
            }
            catch {
            }
        }
        
        /// <summary>
        /// Has an empty body, so it has no effect.
        /// </summary>
        private void Request_Start(object sender, System.EventArgs e) {
        }

        /// <summary>
        /// The attribute makes the debugger step over this constructor.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public global_asax() {
            // Runs for each pooled instance, but only the first one finds the flag false and sets
            // it; the check and the set are not locked together.
            if ((global_asax.__initialized == false)) {
                global_asax.__initialized = true;
            }
        }

        /// <summary>
        /// Typed view of the current request's profile. The cast throws InvalidCastException if
        /// Context.Profile is not a ProfileCommon.
        /// </summary>
        protected ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
    }
}
