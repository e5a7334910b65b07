/*
 * Manages a patient's responsibility records within a project from an ASP.NET user control built
 * on Anthem callback controls. On first load the project and patient codes are copied from the
 * query string into session, the patient's responsibility list is loaded into session and bound to
 * the grid, and the current row index is also kept in session. The New button shows a footer where
 * a doctor, workplace, educator and coordinator are picked from project actors. Choosing the NEW
 * value in one of those dropdowns swaps in a selection panel whose list and filters depend on a
 * session Role code; saving that selection registers the actor or workplace and reselects it.
 * Saving the footer updates the active responsibility, inserts a new one, marks the patient
 * active, runs batch treatments when the doctor changed, prunes other responsibilities, rebinds
 * the grid and reloads the opener window.
 */
namespace Modules.Projects.Controls {
    using System;
    using System.Data;
    using System.Linq;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Xml.Linq;
    using System.Collections.Generic;
    
    
    /// <summary>
    /// Handlers run as Anthem callbacks, so values that must survive between requests (role, codes,
    /// list, selected index) are kept in session rather than in fields.
    /// </summary>
    public class Modules_Projects_Controls_PatientResponsibilitie : System.Web.UI.UserControl {
        
        protected Anthem.ImageButton ImgBtnNew;
        
        protected Anthem.ImageButton ImgBtnSave;
        
        protected Anthem.ImageButton ImgBtnCancel;
        
        protected Anthem.Label LblInfoPatient;
        
        protected Anthem.Panel PnlMenu;
        
        protected AnthemExtensions.GridView GVPatient;
        
        protected Anthem.DropDownList DrpCoordinatorName;
        
        protected Anthem.DropDownList DrpDoctorName;
        
        protected Anthem.DropDownList DrpEducatorName;
        
        /// <summary>
        /// Shown as a label but its text is parsed back with Convert.ToDateTime as the new
        /// responsibility's begin date when saving, so it must hold a date in the current culture's
        /// short format.
        /// </summary>
        protected Anthem.Label TxtBeginDate;
        
        protected Anthem.DropDownList DrpWorkPlace;
        
        protected Anthem.Label LblFooterSector;
        
        /// <summary>
        /// Holds the geographical sector code of the selected workplace;
        /// ImgBtnSaveIntervenning_Click passes it to FillDrpCoordinatorEducator.
        /// </summary>
        protected Anthem.Label LblFooterSectorCode;
        
        /// <summary>
        /// Its Visible flag acts as a gate: ImgBtnSave_Click and FillFooter both do nothing while
        /// it is hidden, and ImgBtnNew_Click must show it before filling.
        /// </summary>
        protected Anthem.Panel PnlFooter;
        
        protected Anthem.Panel PnlPatient;
        
        /// <summary>
        /// Shown or hidden in the opposite state to PnlSelectIntervenning, so only the footer
        /// editor or the selection list is visible at a time.
        /// </summary>
        protected Anthem.Panel PnlResponsablityPatient;
        
        protected Anthem.ImageButton ImgBtnSaveIntervenning;
        
        protected Anthem.ImageButton ImgBtnCancelIntervenning;
        
        protected Anthem.Panel Panel2;
        
        protected System.Web.UI.WebControls.Label LblFunction;
        
        protected Anthem.DropDownList DrpFunction;
        
        protected Anthem.ImageButton ImgBtnFilter1;
        
        protected System.Web.UI.WebControls.Label LblName;
        
        protected AnthemExtensions.FilterTextBox TxtName;
        
        protected Anthem.ImageButton ImgBtnFilter2;
        
        protected System.Web.UI.WebControls.Label LblFirstName;
        
        protected AnthemExtensions.FilterTextBox TxtFirstName;
        
        protected Anthem.ImageButton ImgBtnFilter0;
        
        protected Anthem.Panel PnlFiterIntervenning;
        
        protected System.Web.UI.WebControls.Label LblStructType;
        
        protected Anthem.DropDownList DrpStructType;
        
        protected Anthem.Panel PnlFiterStructType;
        
        /// <summary>
        /// One list reused for three kinds of entries depending on Role: doctors, other intervening
        /// parties, or medical structures; its selected value is interpreted by
        /// ImgBtnSaveIntervenning_Click according to the same Role.
        /// </summary>
        protected Anthem.ListBox LstIntervenning;
        
        protected Anthem.Panel PnlSelectIntervenning;
        
        protected Anthem.Label LblDetail;
        
        protected Anthem.Panel PnlDetail;
        
        /// <summary>
        /// Typed access to the user's profile; Culture is passed to every data call and Theme to
        /// the item colouring.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Casts the request's application instance to the site's generated global application
        /// type.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Session-stored code of the dropdown that opened the selection panel: "2" doctor, "3"
        /// educator, "4" coordinator, "6" workplace. It drives which list is filled and how the
        /// selection is saved; an absent value reads as an empty string, which matches none of
        /// these cases.
        /// </summary>
        private string Role {
            get {
                if ((Session["N_Role"] != null)) {
                    return Session["N_Role"].ToString();
                }
                else {
                    return "";
                }
            }
            set {
                Session["N_Role"] = value;
            }
        }
        
        /// <summary>
        /// Session-backed so it survives callbacks after the query string is gone; reads as an
        /// empty string when never set.
        /// </summary>
        private string PatientCode {
            get {
                if ((Session["N_PatientCode"] != null)) {
                    return Session["N_PatientCode"].ToString();
                }
                else {
                    return "";
                }
            }
            set {
                Session["N_PatientCode"] = value;
            }
        }
        
        /// <summary>
        /// Session-backed like PatientCode and set from the query string only on the first load; an
        /// absent entry reads as an empty string.
        /// </summary>
        private string ProjectCode {
            get {
                if ((Session["N_ProjectCode"] != null)) {
                    return Session["N_ProjectCode"].ToString();
                }
                else {
                    return "";
                }
            }
            set {
                Session["N_ProjectCode"] = value;
            }
        }
        
        /// <summary>
        /// Runs on every request; the data loading inside the IsPostBack test happens once, while
        /// hover setup, hiding LblDetail and item colouring are repeated on each postback.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e) {
            this.LblDetail.Visible = false;
            this.AddSabierToControls();
            // Query string values only overwrite the session when present, so a request without
            // them keeps whatever codes the session already holds.
            if ((this.IsPostBack != true)) {
                if ((this.Request.QueryString["ProjectCode"] != null)) {
                    this.ProjectCode = this.Request.QueryString["ProjectCode"];
                }
                if ((this.Request.QueryString["PatientCode"] != null)) {
                    this.PatientCode = this.Request.QueryString["PatientCode"];
                }
                // Localisation must precede grid binding and later steps because it sets the grid
                // column headers by index.
                this.InitializeGlobalisation();
                this.PositionFilterGridViewPatient();
                this.FilterGridViewPatient();
                this.FillInfoPatient();
                this.FillDrpStructType();
            }
            // Colouring is reapplied after every request, including callbacks, for each dropdown
            // that currently holds a NEW item.
            this.SetItemsColors();
        }
        
        /// <summary>
        /// Proposes the begin date for a new responsibility. With no existing responsibility it is
        /// the inscription date; otherwise it is the day after GetDate, e.g. a last qualifying
        /// follow-up on 10 March gives 11 March.
        /// </summary>
        private void FillBeginDate() {
            Objects.Projects.Patient objPatient;
            objPatient = BLL.ProjectManager.PatientGet("PatientCode", this.ProjectCode, this.PatientCode, this.Profile.Culture);
            // When every follow-up has status "00" GetDate returns inscription minus one day, so
            // this branch also ends on the inscription date.
            if ((BLL.ProjectManager.PatientResponsibilitieCount("PatientHaveResponsibilities", this.ProjectCode, this.PatientCode) == false)) {
                this.TxtBeginDate.Text = objPatient.InscriptionDate.ToShortDateString();
            }
            else {
                this.TxtBeginDate.Text = this.GetDate(objPatient).AddDays(1).ToShortDateString();
            }
        }
        
        /// <summary>
        /// Returns false at the first row whose status is not "00"; an empty table returns true.
        /// </summary>
        private bool IsAllFupOpened(DataTable lstFups) {
            foreach (DataRow row in lstFups.Rows) {
                if ((row["FollowUpStatusCode"].ToString() != "00")) {
                    return false;
                }
            }
            return true;
        }
        
        /// <summary>
        /// Walks the patient's follow-ups in the order the list call returns them and keeps the
        /// date of each non-"00" row until the first "00" row stops the walk. Example: rows 5 Jan
        /// (closed), 2 Feb (closed), 1 Mar ("00"), 4 Apr (closed) give 2 Feb. With no rows, or a
        /// "00" first row, the result is inscription date minus one day.
        /// </summary>
        private System.DateTime GetDate(Objects.Projects.Patient objPatient) {
            DataTable lstFups;
            System.DateTime dateLastFupFermer;
            lstFups = BLL.ProjectManager.FollowUpList("AllFupPatientCode", 0, this.ProjectCode, "", "", "", "", "", "%", "", "", "", "", "%", "", this.PatientCode, "", "", "", System.DateTime.Now, System.DateTime.Now, System.DateTime.Now, "00", "", "", "%", "", "", "", "", "", 0, "", "", this.Profile.Culture);
            // Starting one day before inscription makes FillBeginDate's +1 land exactly on the
            // inscription date when no row qualifies.
            dateLastFupFermer = objPatient.InscriptionDate.AddDays(-1);
            if (this.IsAllFupOpened(lstFups)) {
                return dateLastFupFermer;
            }
            foreach (DataRow row in lstFups.Rows) {
                if ((row["FollowUpStatusCode"].ToString() == "00")) {
                    return dateLastFupFermer;
                }
                else {
                    // FollowUpDate is parsed from its string form with the current culture; an
                    // empty or invalid value throws FormatException.
                    dateLastFupFermer = System.Convert.ToDateTime(row["FollowUpDate"].ToString());
                }
            }
            return dateLastFupFermer;
        }
        
        /// <summary>
        /// Builds the header line for the patient; the user's AccesCode decides whether name and
        /// first name are included.
        /// </summary>
        private void FillInfoPatient() {
            Objects.Projects.Patient objPatient;
            Objects.Users.User objUser;
            objPatient = BLL.ProjectManager.PatientGet("PatientCode", this.ProjectCode, this.PatientCode, this.Profile.Culture);
            objUser = BLL.UserManager.UsersGet("UserName", this.Page.User.Identity.Name, this.Profile.Culture);
            // AccesCode "1" shows code, name, first name, birth date and sex; any other value
            // shows only code, birth date and sex.
            if ((objUser.AccesCode == "1")) {
                this.LblInfoPatient.Text = (((((objPatient.PatientCode + "  ") 
                            + (objPatient.Name + " ")) 
                            + (objPatient.FirstName + " ")) 
                            + (objPatient.BirthDateLabel + " / ")) 
                            + objPatient.SexLabel);
            }
            else {
                this.LblInfoPatient.Text = ((((objPatient.PatientCode + "  ") 
                            + objPatient.BirthDateLabel) 
                            + " / ") 
                            + objPatient.SexLabel);
            }
        }
        
        /// <summary>
        /// Applies the shared AddSurvol helper to the three toolbar buttons; called on every
        /// request from Page_Load.
        /// </summary>
        private void AddSabierToControls() {
            Objects.Commun.Commun.AddSurvol(this.ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnCancel);
        }
        
        /// <summary>
        /// Sets tooltips, grid column headers and filter labels from resource strings; column 0
        /// keeps its markup header and the indexes 1 to 7 must match the column order in the
        /// markup.
        /// </summary>
        private void InitializeGlobalisation() {
            this.ImgBtnNew.ToolTip = Resources.Commun.LblNew;
            this.ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            this.GVPatient.Columns[1].HeaderText = Resources.Projects.LblActive;
            this.GVPatient.Columns[2].HeaderText = Resources.Projects.LblCordinator;
            this.GVPatient.Columns[3].HeaderText = Resources.Projects.LblDoctor;
            this.GVPatient.Columns[4].HeaderText = Resources.Projects.LbEdicator;
            this.GVPatient.Columns[5].HeaderText = Resources.Commun.LblPeriode;
            this.GVPatient.Columns[6].HeaderText = Resources.Projects.LblSelectWorkPlace;
            this.GVPatient.Columns[7].HeaderText = Resources.Commun.LblGeographicalSectorShort;
            this.LblName.Text = Resources.Commun.LblName;
            this.LblFirstName.Text = Resources.Commun.LblFirstName;
            this.LblFunction.Text = Resources.Commun.LblFunction;
            this.LblStructType.Text = Resources.Projects.LblStructType;
        }
        
        /// <summary>
        /// Fills the function filter from the FUNCTION reference list and adds an ALL entry;
        /// FillLstIntervenning and FillLstDoctor treat ALL as no function filter.
        /// </summary>
        private void FillDrpFunction() {
            Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", this.DrpFunction);
            DrpFunction.Items.Add(new System.Web.UI.WebControls.ListItem(Resources.Commun.FilterAll, "ALL"));
            // Sorting happens after ALL is added so that entry takes its place among the sorted
            // items.
            Objects.Commun.Commun.SortDrp(this.DrpFunction, true);
        }
        
        /// <summary>
        /// Stores the row index both on the grid and in session; Row_Deleting and the confirm
        /// callback read the session copy to find the row they act on.
        /// </summary>
        private void InitializeSession(int value) {
            this.GVPatient.SelectedIndex = value;
            Session["PatientResponsibilitieCurrentIndex"] = value;
            this.GVPatient.UpdateAfterCallBack = true;
        }
        
        /// <summary>
        /// Reloads the patient's complete responsibility list from the data layer into session,
        /// replacing any filtered copy.
        /// </summary>
        private void InitializeSessionList() {
            Session["PatientResponsibilitieList"] = BLL.ProjectManager.PatientResponsibilitieList("PatientCode", this.ProjectCode, this.PatientCode, "", "", "", "", this.Profile.Culture);
        }
        
        /// <summary>
        /// Binds the grid to the session list, then reapplies the index kept in session so the
        /// selected row survives the rebind.
        /// </summary>
        private void FillGridViewPatient() {
            this.GVPatient.DataSource = Session["PatientResponsibilitieList"];
            this.GVPatient.DataBind();
            // Unboxes the session index directly, so it depends on InitializeSession having stored
            // an int under this key.
            this.InitializeSession(((int)(Session["PatientResponsibilitieCurrentIndex"])));
            this.GVPatient.UpdateAfterCallBack = true;
        }
        
        private void PositionFilterGridViewPatient() {
        }
        
        /// <summary>
        /// Reloads the list, copies the entries whose Flag is set into a new list, stores that list
        /// back in session and rebinds the grid.
        /// </summary>
        private void FilterGridViewPatient() {
            List<Objects.Projects.PatientResponsibilitie> lstPatientResponsibilitie;
            this.InitializeSessionList();
            lstPatientResponsibilitie = new System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>();
            foreach (Objects.Projects.PatientResponsibilitie objPatientResponsibilitie in ((System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>)(Session["PatientResponsibilitieList"]))) {
                // Flag is set to true just before it is tested, so every reloaded entry is copied.
                objPatientResponsibilitie.Flag = true;
                if (objPatientResponsibilitie.Flag) {
                    lstPatientResponsibilitie.Add(objPatientResponsibilitie);
                }
            }
            Session["PatientResponsibilitieList"] = lstPatientResponsibilitie;
            this.FillGridViewPatient();
        }
        
        /// <summary>
        /// Saves the footer as the patient's new active responsibility and rebuilds related data.
        /// The active record is fetched and reused as the template, the old record is updated with
        /// flag "0" and the same object is inserted with flag "1" under a new key. The patient is
        /// then marked active, follow-ups are regenerated, batch treatments run when the doctor
        /// changed, and other responsibilities without follow-ups in their period are deleted.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Objects.Projects.PatientResponsibilitie objPatientResponsibilitie;
            string previousDoctorKey;
            // A hidden footer means New was not clicked or a save already completed, since the
            // footer is hidden after a successful save.
            if ((this.PnlFooter.Visible == false)) {
                return;
            }
            // The doctor is not tested here; workplace, educator and coordinator must each hold a
            // real entry, not the EMPTY placeholder added to empty dropdowns.
            if (((this.DrpWorkPlace.SelectedValue == "EMPTY") 
                        || ((this.DrpEducatorName.SelectedValue == "EMPTY") 
                        || (this.DrpCoordinatorName.SelectedValue == "EMPTY")))) {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPatientMustHavePriseEnCharge);
                return;
            }
            // Fetches the responsibility active at the current time; its DoctorKey is kept before
            // being overwritten so a doctor change can be detected later.
            objPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("Active", this.ProjectCode, this.PatientCode, System.DateTime.Now, this.Profile.Culture);
            previousDoctorKey = objPatientResponsibilitie.DoctorKey;
            objPatientResponsibilitie.ProjectCode = this.ProjectCode;
            objPatientResponsibilitie.PatientCode = this.PatientCode;
            // A fresh key is taken from the RESPONSIBILITIEKEY counter;
            // PatientResponsibilitieDelete later uses this key to keep the new record while
            // pruning.
            objPatientResponsibilitie.ResponsibilitieKey = BLL.CommunManager.CountersAllocNum("RESPONSIBILITIEKEY").ToString();
            // Reads back the date FillBeginDate wrote with ToShortDateString, so both use the
            // current culture's format.
            objPatientResponsibilitie.BeginDate = System.Convert.ToDateTime(this.TxtBeginDate.Text);
            // The end date comes from application parameter "11" and is parsed as a date.
            objPatientResponsibilitie.EndDate = System.Convert.ToDateTime(BLL.CommunManager.ParametersGet("Code", "11").Value);
            // Flag "0" is the value written by the "Actif" update below; it is switched to "1"
            // only after that update, before the insert.
            objPatientResponsibilitie.ActivityFlagCode = "0";
            objPatientResponsibilitie.DoctorKey = this.DrpDoctorName.SelectedValue;
            objPatientResponsibilitie.StructCode = this.DrpWorkPlace.SelectedValue;
            objPatientResponsibilitie.EducatorKey = this.DrpEducatorName.SelectedValue;
            objPatientResponsibilitie.CoordinatorKey = this.DrpCoordinatorName.SelectedValue;
            objPatientResponsibilitie.CreatedDate = System.DateTime.Now;
            objPatientResponsibilitie.CreatedBy = this.Page.User.Identity.Name;
            objPatientResponsibilitie.ModifiedDate = System.DateTime.Now;
            objPatientResponsibilitie.ModifiedBy = this.Page.User.Identity.Name;
            objPatientResponsibilitie.LastUpdate = System.DateTime.Now;
            DataTable result;
            // Looks up the maximum follow-up date for status "00"; a returned row with an empty
            // date triggers the "PatientPriseEnCharge" delete.
            result = BLL.ProjectManager.FollowUpGet("MaxFollowUpDate", this.ProjectCode, "", this.PatientCode, "00");
            if (((result.Rows.Count != 0) 
                        && string.IsNullOrEmpty(result.Rows[0]["FollowupDate"].ToString()))) {
                BLL.ProjectManager.PatientResponsibilitieDelete("PatientPriseEnCharge", objPatientResponsibilitie);
            }
            // Status "00" follow-ups for the patient are deleted before the responsibility records
            // change; FollowUpsManagment regenerates follow-ups afterwards.
            BLL.ProjectManager.FollowUpDelete("AllActionForPatientCode", objPatientResponsibilitie.ProjectCode, "", objPatientResponsibilitie.PatientCode, "00");
            BLL.ProjectManager.PatientResponsibilitieUpdate("Actif", objPatientResponsibilitie);
            objPatientResponsibilitie.ActivityFlagCode = "1";
            // Inserts the same object used for the update, now carrying flag "1" and the newly
            // allocated key.
            BLL.ProjectManager.PatientResponsibilitieInsert("Insert", objPatientResponsibilitie);
            Objects.Projects.Patient objPatient;
            objPatient = BLL.ProjectManager.PatientGet("PatientCode", this.ProjectCode, this.PatientCode, this.Profile.Culture);
            objPatient.ActivityFlagCode = "1";
            objPatient.ModifiedDate = System.DateTime.Now;
            objPatient.ModifiedBy = this.Page.User.Identity.Name;
            objPatient.LastUpdate = System.DateTime.Now;
            // The patient is reloaded and its flag set to "1" through the "UpdateInscription"
            // update.
            BLL.ProjectManager.PatientUpdate("UpdateInscription", objPatient);
            // Hiding the footer here makes a repeated click return at the guard at the top of this
            // handler.
            this.PnlFooter.Visible = false;
            // Regenerates the patient's follow-up actions after the new responsibility exists.
            BLL.ProjectManager.FollowUpsManagment("AllActionForOnePatient", this.ProjectCode, "", this.PatientCode);
            Objects.Projects.Project objProject;
            objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", this.ProjectCode, "", this.Profile.Culture);
            // Proportioning type "3" or "1" runs batch treatment "05"; every other type runs "04".
            // In both cases it runs only when the doctor changed.
            if (((objProject.ProportioningTypeCode == "3") 
                        || (objProject.ProportioningTypeCode == "1"))) {
                if ((previousDoctorKey != this.DrpDoctorName.SelectedValue)) {
                    // The previous doctor is processed only when one existed, then the newly
                    // chosen doctor is always processed.
                    if ((string.IsNullOrEmpty(previousDoctorKey) == false)) {
                        BLL.ProjectManager.BatchTreatment("05", this.ProjectCode, "", "", System.DateTime.Now, previousDoctorKey, this.Page.User.Identity.Name);
                    }
                    BLL.ProjectManager.BatchTreatment("05", this.ProjectCode, "", "", System.DateTime.Now, this.DrpDoctorName.SelectedValue, this.Page.User.Identity.Name);
                }
            }
            else {
                if ((previousDoctorKey != this.DrpDoctorName.SelectedValue)) {
                    if ((string.IsNullOrEmpty(previousDoctorKey) == false)) {
                        BLL.ProjectManager.BatchTreatment("04", this.ProjectCode, "", "", System.DateTime.Now, previousDoctorKey, this.Page.User.Identity.Name);
                    }
                    BLL.ProjectManager.BatchTreatment("04", this.ProjectCode, "", "", System.DateTime.Now, this.DrpDoctorName.SelectedValue, this.Page.User.Identity.Name);
                }
            }
            // Pruning runs after the insert so the new record, recognised by its key, is excluded.
            this.PatientResponsibilitieDelete(objPatientResponsibilitie);
            this.FilterGridViewPatient();
            // Reloads the opener window so it reflects the new responsibility.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
        }
        
        /// <summary>
        /// Reloads the patient's responsibilities and deletes each one, other than the given
        /// record, for which FollowUpsCount over its begin and end dates returns false.
        /// </summary>
        private void PatientResponsibilitieDelete(Objects.Projects.PatientResponsibilitie objPatientResponsibilitie) {
            List<Objects.Projects.PatientResponsibilitie> lstPatientResponsibilitie;
            lstPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieList("PatientCode", objPatientResponsibilitie.ProjectCode, objPatientResponsibilitie.PatientCode, "", "", "", "", this.Profile.Culture);
            foreach (Objects.Projects.PatientResponsibilitie objPatientResponsibilitieTostock in lstPatientResponsibilitie) {
                if (((objPatientResponsibilitieTostock.ResponsibilitieKey != objPatientResponsibilitie.ResponsibilitieKey) 
                            && (BLL.ProjectManager.FollowUpsCount("FupBetweenEndBeginDate", objPatientResponsibilitieTostock.ProjectCode, objPatientResponsibilitieTostock.PatientCode, objPatientResponsibilitieTostock.BeginDate, objPatientResponsibilitieTostock.EndDate) == false))) {
                    BLL.ProjectManager.PatientResponsibilitieDelete("ResponsibilitieKey", objPatientResponsibilitieTostock);
                }
            }
        }
        
        /// <summary>
        /// Closes the popup window through script run on the client after the callback.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }
        
        /// <summary>
        /// Decorates each bound row with image arguments and the delete tooltip from the shared
        /// helpers; Row_Deleting later parses the row button's CommandArgument as the row index.
        /// </summary>
        protected void GVPatient_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e) {
            Objects.Commun.Commun.AddImagesArguments(e);
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 0, "", Resources.Commun.MnuDelete);
        }
        
        /// <summary>
        /// Fills the footer's doctor dropdown from project actors with role "2", then fills the
        /// workplaces for the selected doctor and the educator and coordinator lists. The order
        /// matters because FillDrpWorkPlace reads the doctor's selected value.
        /// </summary>
        private void FillFooter() {
            List<Objects.Projects.ProjectActor> lstIntervenning;
            System.Web.UI.WebControls.ListItem item;
            // The doctor list is cleared before the visibility test, so a hidden footer leaves it
            // empty.
            this.DrpDoctorName.Items.Clear();
            if ((this.PnlFooter.Visible == false)) {
                return;
            }
            lstIntervenning = BLL.ProjectManager.ProjectActorList("DistinctProject", this.ProjectCode, "", "", this.Profile.Culture);
            foreach (Objects.Projects.ProjectActor objIntervenning in lstIntervenning) {
                item = new System.Web.UI.WebControls.ListItem(objIntervenning.ActorName, objIntervenning.Actor);
                if ((objIntervenning.Role == "2")) {
                    // ListItem equality compares both text and value, so an actor returned twice
                    // with the same name and key is added once.
                    if ((this.DrpDoctorName.Items.Contains(item) == false)) {
                        this.DrpDoctorName.Items.Add(item);
                    }
                }
            }
            Objects.Commun.Commun.SortDrp(this.DrpDoctorName, true);
            // An empty list gets a blank EMPTY placeholder so later handlers can detect that no
            // doctor is available; otherwise the first sorted doctor is preselected.
            if ((this.DrpDoctorName.Items.Count == 0)) {
                this.DrpDoctorName.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
            }
            else {
                this.DrpDoctorName.SelectedValue = this.DrpDoctorName.Items[0].Value;
            }
            // AddItemToDrp runs after the placeholder, so the placeholder test above only sees
            // real doctors.
            Objects.Commun.Commun.AddItemToDrp(this.DrpDoctorName, "M");
            this.FillDrpWorkPlace();
            this.FillDrpCoordinatorEducator("");
        }
        
        private void FillDrpCoordinatorEducator(string geographicalSectorCode) {
            List<Objects.Projects.ProjectActor> lstIntervenning;
            Objects.Projects.ProjectActorCollection objSorter;
            System.Web.UI.WebControls.ListItem item;
            this.DrpEducatorName.Items.Clear();
            this.DrpCoordinatorName.Items.Clear();
            // Loads the project's actors, sorts them by ActorName descending, and places role "3"
            // in the educator list and role "4" in the coordinator list; an actor holding both
            // roles appears in both.
            lstIntervenning = BLL.ProjectManager.ProjectActorList("ProjectCode", this.ProjectCode, "", "", this.Profile.Culture);
            // The comparer is built from the SortDirection enum name and the property to sort by;
            // SortDrp sorts the dropdowns again afterwards.
            objSorter = new Objects.Projects.ProjectActorCollection(((System.Web.UI.WebControls.SortDirection.Descending).ToString()), "ActorName");
            lstIntervenning.Sort(objSorter);
            foreach (Objects.Projects.ProjectActor objIntervenning in lstIntervenning) {
                item = new System.Web.UI.WebControls.ListItem(objIntervenning.ActorName, objIntervenning.Actor);
                if ((objIntervenning.Role == "3")) {
                    if ((this.DrpEducatorName.Items.Contains(item) == false)) {
                        this.DrpEducatorName.Items.Add(item);
                    }
                }
                if ((objIntervenning.Role == "4")) {
                    if ((this.DrpCoordinatorName.Items.Contains(item) == false)) {
                        this.DrpCoordinatorName.Items.Add(item);
                    }
                }
            }
            Objects.Commun.Commun.SortDrp(this.DrpEducatorName, true);
            Objects.Commun.Commun.SortDrp(this.DrpCoordinatorName, true);
            // Each empty list gets the EMPTY placeholder that ImgBtnSave_Click rejects, so saving
            // is blocked until an educator and a coordinator exist.
            if ((this.DrpEducatorName.Items.Count == 0)) {
                this.DrpEducatorName.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
            }
            Objects.Commun.Commun.AddItemToDrp(this.DrpEducatorName, "M");
            if ((this.DrpCoordinatorName.Items.Count == 0)) {
                this.DrpCoordinatorName.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
            }
            Objects.Commun.Commun.AddItemToDrp(this.DrpCoordinatorName, "M");
        }
        
        private void FillDrpStructType() {
            Objects.Commun.Commun.FillDrpReferenciel("STRUCTTYPE", this.DrpStructType);
            Objects.Commun.Commun.SortDrp(this.DrpStructType, true);
        }
        
        /// <summary>
        /// Rebuilds the workplace dropdown for the selected doctor and updates the sector labels.
        /// With no doctor value the list stays empty, gets the EMPTY placeholder, and the sector
        /// lookup runs with empty keys.
        /// </summary>
        private void FillDrpWorkPlace() {
            System.Collections.Generic.List<Objects.Projects.WorkPlace> lstWorkPlaces;
            Objects.Projects.WorkPlace objWorkPlace;
            this.DrpWorkPlace.Items.Clear();
            if ((string.IsNullOrEmpty(this.DrpDoctorName.SelectedValue) == false)) {
                lstWorkPlaces = BLL.ProjectManager.WorkPlacesList("ChoicedSector", this.DrpDoctorName.SelectedValue, this.ProjectCode, "", "", "", this.Profile.Culture);
                foreach (Objects.Projects.WorkPlace objWorkPlace1 in lstWorkPlaces) {
                    // Workplaces are deduplicated by FieldCode, which is also the value used for
                    // the sector lookup and saving.
                    if ((this.DrpWorkPlace.Items.FindByValue(objWorkPlace1.FieldCode) == null)) {
                        this.DrpWorkPlace.Items.Add(new System.Web.UI.WebControls.ListItem(objWorkPlace1.CorporateName, objWorkPlace1.FieldCode));
                    }
                }
            }
            Objects.Commun.Commun.SortDrp(this.DrpWorkPlace, true);
            // The sector lookup runs before the placeholder and extra item are added, so it uses
            // the first sorted real workplace or an empty value.
            objWorkPlace = BLL.ProjectManager.WorkPlacesGet("FieldCode", this.DrpDoctorName.SelectedValue, "", this.DrpWorkPlace.SelectedValue, "", this.Profile.Culture);
            this.LblFooterSector.Text = objWorkPlace.GeographicalSectorLabel;
            this.LblFooterSectorCode.Text = objWorkPlace.GeographicalSectorCode;
            if ((this.DrpWorkPlace.Items.Count == 0)) {
                this.DrpWorkPlace.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
            }
            // AddItemToDrp is called with "F" here while the person dropdowns use "M".
            Objects.Commun.Commun.AddItemToDrp(this.DrpWorkPlace, "F");
            this.SetItemsColors();
        }
        
        protected void GVPatient_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e) {
        }
        
        /// <summary>
        /// Shows the footer first because FillFooter returns early while it is hidden; the begin
        /// date is proposed last from the patient's history.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            this.PnlFooter.Visible = true;
            this.FillFooter();
            this.FillDrpFunction();
            this.SetItemsColors();
            this.FillBeginDate();
        }
        
        /// <summary>
        /// A NEW choice opens the doctor selection panel with the function filter locked; any other
        /// choice reloads the workplaces for that doctor.
        /// </summary>
        protected void DrpDoctorName_SelectedIndexChanged(object sender, System.EventArgs e) {
            string strchoice;
            strchoice = this.DrpDoctorName.SelectedValue;
            switch (strchoice) {
                case "NEW":
                    this.Role = "2";
                    this.PnlFiterIntervenning.Visible = true;
                    this.PnlFiterStructType.Visible = false;
                    // Setting SelectedValue throws when the value is missing from a filled list,
                    // so the FUNCTION reference list loaded by FillDrpFunction must contain "01".
                    this.DrpFunction.SelectedValue = "01";
                    this.DrpFunction.Enabled = false;
                    this.FillLstDoctor();
                    this.PnlResponsablityPatient.Visible = false;
                    this.PnlSelectIntervenning.Visible = true;
                    break;
                default:
                    this.FillDrpWorkPlace();
                    this.PnlResponsablityPatient.Visible = true;
                    this.PnlSelectIntervenning.Visible = false;
                    break;
            }
        }
        
        /// <summary>
        /// Applies the theme colouring to each of the four footer dropdowns that currently contains
        /// an item with value NEW.
        /// </summary>
        private void SetItemsColors() {
            if ((this.DrpCoordinatorName.Items.FindByValue("NEW") != null)) {
                Objects.Commun.Commun.SetItemColor(this.DrpCoordinatorName, this.Profile.Theme);
            }
            if ((this.DrpEducatorName.Items.FindByValue("NEW") != null)) {
                Objects.Commun.Commun.SetItemColor(this.DrpEducatorName, this.Profile.Theme);
            }
            if ((this.DrpDoctorName.Items.FindByValue("NEW") != null)) {
                Objects.Commun.Commun.SetItemColor(this.DrpDoctorName, this.Profile.Theme);
            }
            if ((this.DrpWorkPlace.Items.FindByValue("NEW") != null)) {
                Objects.Commun.Commun.SetItemColor(this.DrpWorkPlace, this.Profile.Theme);
            }
        }
        
        /// <summary>
        /// Re-runs the current selection list with the latest filter text; Role "2" lists doctors
        /// and every other role goes through FillLstIntervenning.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            if ((this.Role == "2")) {
                this.FillLstDoctor();
            }
            else {
                this.FillLstIntervenning();
            }
        }
        
        /// <summary>
        /// An educator can only be chosen once a doctor exists: with the doctor at EMPTY the
        /// selection is forced back to EMPTY.
        /// </summary>
        protected void DrpEducatorName_SelectedIndexChanged(object sender, System.EventArgs e) {
            string strchoice;
            if ((this.DrpDoctorName.SelectedValue == "EMPTY")) {
                this.DrpEducatorName.SelectedValue = "EMPTY";
                return;
            }
            strchoice = this.DrpEducatorName.SelectedValue;
            switch (strchoice) {
                case "NEW":
                    this.Role = "3";
                    this.PnlFiterIntervenning.Visible = true;
                    this.PnlFiterStructType.Visible = false;
                    // Unlike the doctor flow, educator and coordinator searches start with all
                    // functions and let the user change the filter.
                    this.DrpFunction.SelectedValue = "ALL";
                    this.DrpFunction.Enabled = true;
                    this.FillLstIntervenning();
                    this.PnlResponsablityPatient.Visible = false;
                    this.PnlSelectIntervenning.Visible = true;
                    break;
                default:
                    this.PnlResponsablityPatient.Visible = true;
                    this.PnlSelectIntervenning.Visible = false;
                    break;
            }
        }
        
        /// <summary>
        /// Same flow as the educator handler but sets Role "4" and has no doctor check.
        /// </summary>
        protected void DrpCoordinatorName_SelectedIndexChanged(object sender, System.EventArgs e) {
            string strchoice;
            strchoice = this.DrpCoordinatorName.SelectedValue;
            switch (strchoice) {
                case "NEW":
                    this.Role = "4";
                    this.PnlFiterIntervenning.Visible = true;
                    this.PnlFiterStructType.Visible = false;
                    this.DrpFunction.SelectedValue = "ALL";
                    this.DrpFunction.Enabled = true;
                    this.FillLstIntervenning();
                    this.PnlResponsablityPatient.Visible = false;
                    this.PnlSelectIntervenning.Visible = true;
                    break;
                default:
                    this.PnlResponsablityPatient.Visible = true;
                    this.PnlSelectIntervenning.Visible = false;
                    break;
            }
        }
        
        /// <summary>
        /// Returns the dropdown that opened the panel to its first item, chosen by Role, then shows
        /// the footer again; any other Role value only swaps the panels.
        /// </summary>
        protected void ImgBtnCancelIntervenning_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            switch (this.Role) {
                case "2":
                    this.DrpDoctorName.SelectedValue = this.DrpDoctorName.Items[0].Value;
                    break;
                case "3":
                    this.DrpEducatorName.SelectedValue = this.DrpEducatorName.Items[0].Value;
                    break;
                case "4":
                    this.DrpCoordinatorName.SelectedValue = this.DrpCoordinatorName.Items[0].Value;
                    break;
                case "6":
                    this.DrpWorkPlace.SelectedValue = this.DrpWorkPlace.Items[0].Value;
                    break;
            }
            this.PnlResponsablityPatient.Visible = true;
            this.PnlSelectIntervenning.Visible = false;
        }
        
        /// <summary>
        /// Saves the entry picked in LstIntervenning according to Role: registers the person as a
        /// project actor, or for "6" creates a workplace for the selected doctor and re-registers
        /// that doctor. Each branch then rebuilds the affected dropdown and selects the new entry.
        /// Nothing happens when no list entry is selected.
        /// </summary>
        protected void ImgBtnSaveIntervenning_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
            List<Objects.Projects.ProjectActor> lstIntervenning;
            Objects.Projects.ProjectActor objIntervenning;
            string strStructType;
            Objects.Commun.Addresses objAdrresses;
            Objects.Projects.MedicalStruct objMedicalStruct;
            Objects.Projects.WorkPlace objWorkPlace;
            System.Collections.Generic.List<Objects.Projects.WorkPlace> lstWorkPlaces;
            if ((string.IsNullOrEmpty(this.LstIntervenning.SelectedValue) == true)) {
                return;
            }
            lstIntervenning = new System.Collections.Generic.List<Objects.Projects.ProjectActor>();
            objIntervenning = new Objects.Projects.ProjectActor();
            switch (this.Role) {
                case "2":
                    objIntervenning.ProjectCode = this.ProjectCode;
                    objIntervenning.Actor = this.LstIntervenning.SelectedValue;
                    objIntervenning.Role = this.Role;
                    objIntervenning.CreatedDate = System.DateTime.Now;
                    objIntervenning.CreatedBy = this.Page.User.Identity.Name;
                    objIntervenning.ModifiedDate = System.DateTime.Now;
                    objIntervenning.ModifiedBy = this.Page.User.Identity.Name;
                    objIntervenning.LastUpdate = System.DateTime.Now;
                    // The doctor's actor record is deleted and reinserted, then
                    // "AllStructForDoctor" is inserted for the same actor.
                    BLL.ProjectManager.ProjectActorDelete("Doctor", objIntervenning);
                    BLL.ProjectManager.ProjectActorInsert("Insert", objIntervenning);
                    BLL.ProjectManager.ProjectActorInsert("AllStructForDoctor", objIntervenning);
                    this.DrpDoctorName.Items.Clear();
                    lstIntervenning = BLL.ProjectManager.ProjectActorList("DistinctProject", this.ProjectCode, "", "", this.Profile.Culture);
                    // This rebuild sorts the actors and adds every role "2" entry without the
                    // duplicate check FillFooter uses.
                    lstIntervenning.Sort(new Objects.Projects.ProjectActorCollection(((System.Web.UI.WebControls.SortDirection.Descending).ToString()), "ActorName"));
                    foreach (Objects.Projects.ProjectActor objIntervenning1 in lstIntervenning) {
                        if ((objIntervenning1.Role == "2")) {
                            this.DrpDoctorName.Items.Add(new System.Web.UI.WebControls.ListItem(objIntervenning1.ActorName, objIntervenning1.Actor));
                        }
                    }
                    Objects.Commun.Commun.SortDrp(this.DrpDoctorName, true);
                    if ((this.DrpDoctorName.Items.Count == 0)) {
                        this.DrpDoctorName.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
                    }
                    Objects.Commun.Commun.AddItemToDrp(this.DrpDoctorName, "M");
                    // Selecting by the list's value requires the inserted doctor to appear in the
                    // rebuilt list; the workplaces are then reloaded for that doctor.
                    this.DrpDoctorName.SelectedValue = this.LstIntervenning.SelectedValue;
                    this.FillDrpWorkPlace();
                    break;
                case "3":
                    objIntervenning.ProjectCode = this.ProjectCode;
                    objIntervenning.Actor = this.LstIntervenning.SelectedValue;
                    objIntervenning.Role = this.Role;
                    objIntervenning.CreatedDate = System.DateTime.Now;
                    objIntervenning.CreatedBy = this.Page.User.Identity.Name;
                    objIntervenning.ModifiedDate = System.DateTime.Now;
                    objIntervenning.ModifiedBy = this.Page.User.Identity.Name;
                    objIntervenning.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ProjectActorInsert("Insert", objIntervenning);
                    // Rebuilds both educator and coordinator lists, so the new actor is selectable
                    // in the list its role maps to.
                    this.FillDrpCoordinatorEducator(this.LblFooterSectorCode.Text);
                    this.DrpEducatorName.SelectedValue = this.LstIntervenning.SelectedValue;
                    break;
                case "4":
                    objIntervenning.ProjectCode = this.ProjectCode;
                    objIntervenning.Actor = this.LstIntervenning.SelectedValue;
                    objIntervenning.Role = this.Role;
                    objIntervenning.CreatedDate = System.DateTime.Now;
                    objIntervenning.CreatedBy = this.Page.User.Identity.Name;
                    objIntervenning.ModifiedDate = System.DateTime.Now;
                    objIntervenning.ModifiedBy = this.Page.User.Identity.Name;
                    objIntervenning.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ProjectActorInsert("Insert", objIntervenning);
                    this.FillDrpCoordinatorEducator(this.LblFooterSectorCode.Text);
                    this.DrpCoordinatorName.SelectedValue = this.LstIntervenning.SelectedValue;
                    break;
                case "6":
                    strStructType = "MEDICALSTRUCT";
                    // Struct type "00" reads the address as an INTERVENING entry; every other type
                    // reads it as a MEDICALSTRUCT entry.
                    if ((this.DrpStructType.SelectedValue == "00")) {
                        strStructType = "INTERVENING";
                    }
                    // The chosen value is resolved to an address, and the address's FieldCode is
                    // then used as the structure code to load the medical structure.
                    objAdrresses = BLL.CommunManager.AddressesGet("AdressComplete", this.LstIntervenning.SelectedValue, strStructType, "", this.Profile.Culture);
                    objMedicalStruct = BLL.ProjectManager.MedicalStructsGet("StructCode", objAdrresses.FieldCode, this.Profile.Culture);
                    objWorkPlace = new Objects.Projects.WorkPlace();
                    // The workplace belongs to the doctor currently selected in the footer.
                    objWorkPlace.InterveningKey = this.DrpDoctorName.SelectedValue;
                    objWorkPlace.StructTypeCode = objMedicalStruct.StructTypeCode;
                    objWorkPlace.Phone = objMedicalStruct.Phone;
                    objWorkPlace.FieldName = objAdrresses.FieldName;
                    objWorkPlace.FieldCode = objAdrresses.FieldCode;
                    objWorkPlace.AdrCode = objAdrresses.AdrCode;
                    objWorkPlace.CreatedDate = System.DateTime.Now;
                    objWorkPlace.CreatedBy = this.Page.User.Identity.Name;
                    objWorkPlace.ModifiedDate = System.DateTime.Now;
                    objWorkPlace.ModifiedBy = this.Page.User.Identity.Name;
                    objWorkPlace.LastUpdate = System.DateTime.Now;
                    // Phone and StructTypeCode were already set from the medical structure; these
                    // later assignments win, so the saved phone comes from the address and the
                    // type from DrpStructType.
                    objWorkPlace.Phone = objAdrresses.Phone;
                    objWorkPlace.StructTypeCode = this.DrpStructType.SelectedValue;
                    BLL.ProjectManager.WorkPlacesInsert("Insert", objWorkPlace);
                    objIntervenning.ProjectCode = this.ProjectCode;
                    // The doctor is re-registered as role "2" with the same delete, insert and
                    // "AllStructForDoctor" sequence used in the doctor branch.
                    objIntervenning.Actor = this.DrpDoctorName.SelectedValue;
                    objIntervenning.Role = "2";
                    objIntervenning.CreatedDate = System.DateTime.Now;
                    objIntervenning.CreatedBy = this.Page.User.Identity.Name;
                    objIntervenning.ModifiedDate = System.DateTime.Now;
                    objIntervenning.ModifiedBy = this.Page.User.Identity.Name;
                    objIntervenning.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ProjectActorDelete("Doctor", objIntervenning);
                    BLL.ProjectManager.ProjectActorInsert("Insert", objIntervenning);
                    BLL.ProjectManager.ProjectActorInsert("AllStructForDoctor", objIntervenning);
                    // Rebuilt here with the same "ChoicedSector" query as FillDrpWorkPlace, but
                    // without its FieldCode deduplication.
                    this.DrpWorkPlace.Items.Clear();
                    if ((string.IsNullOrEmpty(this.DrpDoctorName.SelectedValue) == false)) {
                        lstWorkPlaces = BLL.ProjectManager.WorkPlacesList("ChoicedSector", this.DrpDoctorName.SelectedValue, this.ProjectCode, "", "", "", this.Profile.Culture);
                        foreach (Objects.Projects.WorkPlace objWorkPlace1 in lstWorkPlaces) {
                            this.DrpWorkPlace.Items.Add(new System.Web.UI.WebControls.ListItem(objWorkPlace1.CorporateName, objWorkPlace1.FieldCode));
                        }
                        Objects.Commun.Commun.SortDrp(this.DrpWorkPlace, true);
                    }
                    // Selects the new workplace by the value picked in the list before the
                    // placeholder and extra item are appended.
                    this.DrpWorkPlace.SelectedValue = this.LstIntervenning.SelectedValue;
                    if ((this.DrpWorkPlace.Items.Count == 0)) {
                        this.DrpWorkPlace.Items.Add(new System.Web.UI.WebControls.ListItem("", "EMPTY"));
                    }
                    Objects.Commun.Commun.AddItemToDrp(this.DrpWorkPlace, "F");
                    // Refreshes the sector label and code for the newly selected workplace.
                    this.GetGeogrphicalSectorLabel();
                    this.SetItemsColors();
                    break;
            }
            // Every branch ends by returning to the footer view and recolouring the dropdowns.
            this.PnlResponsablityPatient.Visible = true;
            this.PnlSelectIntervenning.Visible = false;
            this.SetItemsColors();
        }
        
        /// <summary>
        /// Makes user text literal inside a DataView LIKE pattern: single quotes are doubled and
        /// the wildcard and bracket characters are wrapped in brackets. Example: O'Br%n becomes
        /// O''Br[%]n. Null or empty input gives an empty string, which leaves that condition
        /// matching everything.
        /// </summary>
        private static string EscapeRowFilterValue(string value) {
            System.Text.StringBuilder escaped;
            if (string.IsNullOrEmpty(value)) {
                return "";
            }
            escaped = new System.Text.StringBuilder(value.Length);
            foreach (char character in value) {
                switch (character) {
                    case '\'':
                        escaped.Append("''");
                        break;
                    case '*':
                    case '%':
                    case '[':
                    case ']':
                        escaped.Append('[').Append(character).Append(']');
                        break;
                    default:
                        escaped.Append(character);
                        break;
                }
            }
            return escaped.ToString();
        }
        
        /// <summary>
        /// Fills LstIntervenning with intervening parties filtered by function, name and first
        /// name, skipping anyone already in the dropdown being completed. Returns with an empty
        /// list when the data set holds no table.
        /// </summary>
        private void FillLstIntervenning() {
            DataSet lstInterveningDSet;
            DataView lstInterveningDView;
            string role;
            this.LstIntervenning.Items.Clear();
            lstInterveningDSet = BLL.CommunManager.InterveningList("All", "", "", "");
            if ((lstInterveningDSet.Tables.Count == 0)) {
                return;
            }
            lstInterveningDView = new DataView(lstInterveningDSet.Tables[0]);
            // With ALL selected the pattern becomes '%%%', which matches every function code; a
            // specific code is matched as a substring.
            role = "%";
            if ((this.DrpFunction.SelectedValue != "ALL")) {
                role = this.DrpFunction.SelectedValue;
            }
            // Only the typed texts are escaped. Example: function "01" and name "Du" give
            // FunctionCode LIKE '%01%' and Name LIKE '%Du%' and FirstName LIKE '%%'.
            lstInterveningDView.RowFilter = (" FunctionCode LIKE '%" 
                        + (role + ("%\' and  Name LIKE \'%" 
                        + (EscapeRowFilterValue(this.TxtName.Text) + ("%\' and  FirstName LIKE \'%" 
                        + (EscapeRowFilterValue(this.TxtFirstName.Text) + "%\'"))))));
            foreach (DataRow row in lstInterveningDView.ToTable().Rows) {
                // Rows are added only for Role "3" or "4", shown as first name then name; any
                // other role leaves the list empty.
                switch (this.Role) {
                    case "3":
                        if ((this.DrpEducatorName.Items.FindByValue(row["InterveningKey"].ToString()) == null)) {
                            this.LstIntervenning.Items.Add(new System.Web.UI.WebControls.ListItem((row["FirstName"].ToString() + (" " + row["Name"].ToString())), row["InterveningKey"].ToString()));
                        }
                        break;
                    case "4":
                        if ((this.DrpCoordinatorName.Items.FindByValue(row["InterveningKey"].ToString()) == null)) {
                            this.LstIntervenning.Items.Add(new System.Web.UI.WebControls.ListItem((row["FirstName"].ToString() + (" " + row["Name"].ToString())), row["InterveningKey"].ToString()));
                        }
                        break;
                }
            }
            // Sorted after filling so the ordering from the data source does not matter.
            Objects.Commun.Commun.SortLst(this.LstIntervenning, true);
        }
        
        /// <summary>
        /// Changing the function filter reruns the same list-filling method as ImgBtnFilter1.
        /// </summary>
        protected void DrpFunction_SelectedIndexChanged(object sender, System.EventArgs e) {
            if ((this.Role == "2")) {
                this.FillLstDoctor();
            }
            else {
                this.FillLstIntervenning();
            }
        }
        
        /// <summary>
        /// A workplace can only be chosen once a doctor exists; NEW opens the medical structure
        /// selection with the structure type filter, and any other choice refreshes the sector
        /// labels.
        /// </summary>
        protected void DrpWorkPlace_SelectedIndexChanged(object sender, System.EventArgs e) {
            string strchoice;
            if ((this.DrpDoctorName.SelectedValue == "EMPTY")) {
                this.DrpWorkPlace.SelectedValue = "EMPTY";
                return;
            }
            strchoice = this.DrpWorkPlace.SelectedValue;
            switch (strchoice) {
                case "NEW":
                    this.Role = "6";
                    this.PnlFiterIntervenning.Visible = false;
                    this.FillLstMedicalStruct();
                    this.PnlResponsablityPatient.Visible = false;
                    this.PnlSelectIntervenning.Visible = true;
                    this.PnlFiterStructType.Visible = true;
                    break;
                default:
                    this.PnlResponsablityPatient.Visible = true;
                    this.PnlSelectIntervenning.Visible = false;
                    this.GetGeogrphicalSectorLabel();
                    break;
            }
            this.SetItemsColors();
        }
        
        /// <summary>
        /// Looks up the workplace for the selected doctor and workplace field code and copies its
        /// sector label and code into the footer; the code is later passed to
        /// FillDrpCoordinatorEducator.
        /// </summary>
        private void GetGeogrphicalSectorLabel() {
            Objects.Projects.WorkPlace objWorkPlace;
            objWorkPlace = BLL.ProjectManager.WorkPlacesGet("FieldCode", this.DrpDoctorName.SelectedValue, "", this.DrpWorkPlace.SelectedValue, "", this.Profile.Culture);
            this.LblFooterSector.Text = objWorkPlace.GeographicalSectorLabel;
            this.LblFooterSectorCode.Text = objWorkPlace.GeographicalSectorCode;
        }
        
        /// <summary>
        /// Same filtering as FillLstIntervenning but over the "DoctorHaveAdr" list, only for Role
        /// "2", and shown as name then first name.
        /// </summary>
        private void FillLstDoctor() {
            DataSet lstInterveningDSet;
            DataView lstInterveningDView;
            string role;
            this.LstIntervenning.Items.Clear();
            lstInterveningDSet = BLL.CommunManager.InterveningList("DoctorHaveAdr", "", "", "");
            if ((lstInterveningDSet.Tables.Count == 0)) {
                return;
            }
            lstInterveningDView = new DataView(lstInterveningDSet.Tables[0]);
            role = "%";
            if ((this.DrpFunction.SelectedValue != "ALL")) {
                role = this.DrpFunction.SelectedValue;
            }
            lstInterveningDView.RowFilter = (" FunctionCode LIKE '%" 
                        + (role + ("%\' and  Name LIKE \'%" 
                        + (EscapeRowFilterValue(this.TxtName.Text) + ("%\' and  FirstName LIKE \'%" 
                        + (EscapeRowFilterValue(this.TxtFirstName.Text) + "%\'"))))));
            foreach (DataRow row in lstInterveningDView.ToTable().Rows) {
                switch (this.Role) {
                    case "2":
                        if ((this.DrpDoctorName.Items.FindByValue(row["InterveningKey"].ToString()) == null)) {
                            // Doctors already in the doctor dropdown are skipped so the same
                            // doctor cannot be added twice.
                            this.LstIntervenning.Items.Add(new System.Web.UI.WebControls.ListItem((row["Name"].ToString() + (" " + row["FirstName"].ToString())), row["InterveningKey"].ToString()));
                        }
                        break;
                }
            }
            Objects.Commun.Commun.SortLst(this.LstIntervenning, true);
        }
        
        /// <summary>
        /// Lists medical structures of the type selected in DrpStructType, leaving out those whose
        /// code is already a value in the workplace dropdown.
        /// </summary>
        private void FillLstMedicalStruct() {
            System.Collections.Generic.List<Objects.Projects.MedicalStruct> lstMedicalStruct;
            System.Web.UI.WebControls.ListItem item;
            this.LstIntervenning.Items.Clear();
            lstMedicalStruct = BLL.ProjectManager.MedicalStructList("HaveGeographicalSectorCodeByType", this.DrpStructType.SelectedValue, this.Profile.Culture);
            foreach (Objects.Projects.MedicalStruct objMedicalStruct in lstMedicalStruct) {
                item = new System.Web.UI.WebControls.ListItem(objMedicalStruct.CorporateName, objMedicalStruct.StructCode);
                if ((this.DrpWorkPlace.Items.FindByValue(objMedicalStruct.StructCode) == null)) {
                    this.LstIntervenning.Items.Add(item);
                }
            }
            Objects.Commun.Commun.SortLst(this.LstIntervenning, true);
        }
        
        /// <summary>
        /// Handles the delete image in a grid row; only clicks inside the image's top-left 15 by 15
        /// pixels act. Deletion is offered only when FollowUpsCount finds no follow-ups in the
        /// record's period, and then only after the user confirms.
        /// </summary>
        protected void Row_Deleting(object sender, System.Web.UI.ImageClickEventArgs e) {
            Anthem.ImageButton button;
            Objects.Projects.PatientResponsibilitie objPatientResponsibilitie;
            button = ((Anthem.ImageButton)(sender));
            if (((e.X < 15) 
                        && ((e.Y < 15) 
                        && (button != null)))) {
                // The row index comes from the button's CommandArgument and is stored in session
                // so the confirm callback can find the same record.
                this.InitializeSession(System.Convert.ToInt32(button.CommandArgument));
                // Indexes the session list directly, so the list must still match the rows bound
                // to the grid.
                objPatientResponsibilitie = ((System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>)(Session["PatientResponsibilitieList"]))[((int)(Session["PatientResponsibilitieCurrentIndex"]))];
                if ((BLL.ProjectManager.FollowUpsCount("FupBetweenEndBeginDate", objPatientResponsibilitie.ProjectCode, objPatientResponsibilitie.PatientCode, objPatientResponsibilitie.BeginDate, objPatientResponsibilitie.EndDate) == false)) {
                    BLL.Delegate d;
                    d = new BLL.Delegate(this.FollowUpsDeleteBetweenBeginEndDate);
                    // The confirm message gets the patient code in place of its "#1" marker; the
                    // delegate runs the deletion only if the user accepts.
                    BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmDeletePatientResponsibilitie.Replace("#1", this.PatientCode), d);
                }
                else {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgCantDeletePatientResponsibilitie);
                }
            }
        }
        
        /// <summary>
        /// Runs after confirmation and re-reads the record through the session index, so any other
        /// row selection in between changes which record is deleted.
        /// </summary>
        private void FollowUpsDeleteBetweenBeginEndDate() {
            Objects.Projects.PatientResponsibilitie objPatientResponsibilitie;
            objPatientResponsibilitie = ((System.Collections.Generic.List<Objects.Projects.PatientResponsibilitie>)(Session["PatientResponsibilitieList"]))[((int)(Session["PatientResponsibilitieCurrentIndex"]))];
            // The responsibility is deleted first, then the follow-ups in its begin and end dates,
            // and the list is reloaded and rebound.
            BLL.ProjectManager.PatientResponsibilitieDelete("ResponsibilitieKey", objPatientResponsibilitie);
            BLL.ProjectManager.FollowUpsDeleteBetweenBeginEndDate("BeginDateEnDate", objPatientResponsibilitie);
            this.InitializeSessionList();
            this.FillGridViewPatient();
        }
        
        /// <summary>
        /// Stores the newly selected row index and rebinds so the grid shows the selection.
        /// </summary>
        protected void GVPatient_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e) {
            this.InitializeSession(e.NewSelectedIndex);
            this.FillGridViewPatient();
        }
        
        /// <summary>
        /// Refreshes the medical structure choices for the newly selected structure type.
        /// </summary>
        protected void DrpStructType_SelectedIndexChanged(object sender, System.EventArgs e) {
            this.FillLstMedicalStruct();
        }
    }
}
