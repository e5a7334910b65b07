/*
 * Edits one patient picked from a paged list kept in Session, inside a popup window whose opener
 * page is reloaded after each move or save. Page_Load reads the page index and the row index left
 * in Session, works out the page count, fills the drop-downs, and then FillEdit copies the chosen
 * Patient into the controls. Save copies the form back onto that Patient and runs the break step,
 * then the stop step. Each of these steps can write doctor assignments, follow-ups, batches and
 * events at once; Save then calls PatientUpdate and records a trace of the labels that changed.
 * The navigation buttons move the two Session indexes and refill the form.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Resources;
using System.Drawing;
using System.Data;
using Objects.Commun;
using Objects.Projects;
using BLL;


namespace Modules.Projects.Controls
{
    /// <summary>
    /// The control holds no fields of its own. Every value that must last between requests lives in
    /// Session, under the keys used by the properties below plus the int keys "PatientCurrentIndex"
    /// and "PatientCurrentPageIndex". Those two are read with an unboxing cast, so they must be set
    /// before this control loads.
    /// </summary>
    public class Modules_Projects_Controls_PatientEdit : System.Web.UI.UserControl
    {

        #region Properties

        /// <summary>
        /// The patient list is shared through Session. When the key is missing, the getter stores
        /// and returns a new empty list, so callers never get null and the first read creates the
        /// entry.
        /// </summary>
        public List<Patient> CurrentViewList
        {
            get
            {
                if (Session["PatientCurrentViewList"] != null)
                {
                    return (List<Patient>)Session["PatientCurrentViewList"];
                }
                else
                {
                    Session["PatientCurrentViewList"] = new List<Patient>();
                    return (List<Patient>)Session["PatientCurrentViewList"];
                }
            }
            set
            {
                Session["PatientCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Rows per page, kept in Session; reads as 0 when unset. Page_Load sets it on first load
        /// from parameter "Code"/"03". FillEdit, Save and the navigation handlers use it to turn a
        /// page index and a row index into a list position.
        /// </summary>
        public int RowByPage
        {
            get
            {
                if (Session["E_RowByPage"] != null)
                    return Convert.ToInt32(Session["E_RowByPage"]);
                else
                    return 0;
            }
            set
            {
                Session["E_RowByPage"] = value;
            }
        }

        /// <summary>
        /// Page count for CurrentViewList, worked out once in Page_Load. The NextPage and Fin
        /// handlers compare the page index against NumPage - 1.
        /// </summary>
        public int NumPage
        {
            get
            {
                if (Session["E_NumPage"] != null)
                    return Convert.ToInt32(Session["E_NumPage"]);
                else
                    return 0;
            }
            set
            {
                Session["E_NumPage"] = value;
            }
        }

        /// <summary>
        /// Project code of the patient in the form, kept in Session; an empty string when unset. It
        /// is set from the query string on first load and then overwritten by FillEdit with the
        /// selected patient's code, so after FillEdit it follows the list rather than the URL.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["E_ProjectCode"] != null)
                    return Session["E_ProjectCode"].ToString();
                else
                    return "";                
            }
            set
            {
                Session["E_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Patient code in Session, set the same way as ProjectCode. The date validators and the
        /// break and stop steps pass it to the follow-up and doctor-assignment lookups, so it must
        /// match the patient shown in the form.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["E_PatientCode"] != null)
                    return Session["E_PatientCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["E_PatientCode"] = value;
            }
        }

        #endregion Properties

        #region Controls Events

        /// <summary>
        /// Runs on every request. The detail label and the hover effects are applied each time,
        /// while data loading and captions run only on the first GET.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // LblDetail is reset to the required-field message in white on every request, postback
            // or callback.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White;
            // Sabier: Début
            AddSabierToControls();
            // Sabier: Fin
            if (!IsPostBack)
            {
                // The row count per page comes from parameter "Code"/"03" and must be stored
                // before NumPage is derived from it.
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                // Ceiling division: for 25 patients at 10 per page, 25 / 10 gives 2 and 25 % 10
                // leaves 5, so NumPage becomes 3.
                NumPage = CurrentViewList.Count / RowByPage;
                if ((CurrentViewList.Count % RowByPage) != 0)
                    NumPage = NumPage + 1;

                // Browser-side caps: once the box holds 250 characters (150 for the break subject
                // below), further keypresses are refused.
                TxtConfidentInfo.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                TxtBreakLabel.Attributes.Add("onkeypress", "if(this.value.length >= 150) return false;");
                
                InitilizationGlobalization();
                // The query-string codes seed the Session properties, but FillEdit replaces them
                // with the codes of the patient it finds in the list.
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                if (Request.QueryString["PatientCode"] != null)
                {
                    PatientCode = Request.QueryString["PatientCode"].ToString();
                }
                // The drop-downs must be filled before FillEdit, because FillEdit selects values
                // in DrpSitiation, DrpSexe and DrpStopLabel, and those values have to exist among
                // the items.
                FillDrps();
                // The row index within the current page comes from Session, where the list page
                // leaves it; FillEdit adds the page offset itself.
                FillEdit((int)Session["PatientCurrentIndex"]);

                // Calendar skin
                Objects.Commun.Commun.ApplySkinToCalendar(DTPInscriptionDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBeginTreatementDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPDeseaseDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPHospitalizationDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPStopDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBreakDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPReturnDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBirthDate, Profile.Theme, Profile.Culture);
            }
        }

        #endregion Controls Events

        #region Methods

        /// <summary>
        /// Sets the captions and tooltips from the resource files in the user's culture; Page_Load
        /// calls it only on the first GET.
        /// </summary>
        private void InitilizationGlobalization()
        {
            LblName.Text = Resources.Projects.LblName;
            LblFirstName.Text = Resources.Projects.LblFirstName;
            LblAge.Text = Resources.Projects.LblAge;
            LblSitiation.Text = Resources.Projects.LblFamillySituation;
            LblSexe.Text = Resources.Projects.LblSexe;
            LblHospitalization.Text = Resources.Projects.LblHospitalisationDate;
            LblDesease.Text = Resources.Projects.LblDeseaseDate;
            LblReturnDate.Text = Resources.Projects.LblReturnDate;
            LblConfidentInfo.Text = Resources.Projects.LblConfidentialInfo;
            LblInscription.Text = Resources.Projects.LblInscriptionDate;
            ChkActive.Text = Resources.Projects.LblActive;
            ChkSign.Text = Resources.Projects.LblSignFlag;
            // The break and stop checkbox captions are shown in upper case.
            chkBrakFlag.Text = Resources.Projects.LblBreak.ToUpper();
            LblBreakLabel.Text = Resources.Projects.LblBreakSubject;
            // The break date and the stop date share the same "at" caption.
            LblBreakDate.Text = Resources.Commun.LblAt;
            chkStopFlag.Text = Resources.Projects.LblStopFlag.ToUpper();
            LblStopLabel.Text = Resources.Projects.LblStopSubject;
            LblStopDate.Text = Resources.Commun.LblAt;
            LblBeginTreatement.Text = Resources.Projects.LblBeginTreatement;
            ChkSecurity.Text = Resources.Projects.LblSecurity;

            ImgBtnNew.ToolTip = Resources.Commun.LblNew;                                            
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;                                                            
            ImgBtnCancel.ToolTip =Resources.Commun.ImgBtnCancel;                                                         
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        }

        // Sabier: Début
        private void AddSabierToControls()
        {
            // Applies the shared hover behaviour to each toolbar image button; Page_Load calls
            // this on every request.
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);            
        }
        // Sabier: Fin

        private void FillEdit(int index)
        {
            // Turns a row index within the page into a position in CurrentViewList. With RowByPage
            // 10, page index 2 and row 3, the index becomes 3 + 2 * 10 = 23; on page 0 the index
            // is left as it is.
            int currentPagePatientIndex = (int)Session["PatientCurrentPageIndex"];
            if (currentPagePatientIndex != 0)
            {
                index = index + (currentPagePatientIndex * RowByPage);
            }
            Patient objpatient = new Patient();

            // An index past the end of the list leaves the form as it was, with no message.
            if (CurrentViewList.Count > index)
            {
                objpatient = CurrentViewList[index];

                // The codes are taken from the selected patient, so later lookups and the save use
                // this patient and not the query-string values.
                ProjectCode = objpatient.ProjectCode;
                PatientCode = objpatient.PatientCode;

                // The selected patient code is also stored under its own Session key.
                Session["PatientSelectedPatientKey"] = this.PatientCode;

                TxtName.Text = objpatient.Name;
                TxtFirstName.Text = objpatient.FirstName;

                DTPBirthDate.DateValue = objpatient.BirthDate;
                DrpSitiation.SelectedValue = objpatient.FamilySituationCode;
                DrpSexe.SelectedValue = objpatient.SexCode;                
                // The hospitalization and disease dates are loaded only when their label text is
                // non-empty; otherwise the pickers keep what they already held.
                if (!string.IsNullOrEmpty(objpatient.HospitalizationDateLabel)) { DTPHospitalizationDate.DateValue = objpatient.HospitalizationDate; }
                if (!string.IsNullOrEmpty(objpatient.DeseaseDateLabel)) { DTPDeseaseDate.DateValue = objpatient.DeseaseDate; }
                DTPInscriptionDate.DateValue = objpatient.InscriptionDate;
                DTPBeginTreatementDate.DateValue = objpatient.BeginTreatementDate;

                // Flags are stored as strings; any value other than "1", including empty, leaves
                // the box unchecked.
                if (objpatient.SecurityFlagCode == "1")
                    ChkSecurity.Checked = true;
                else
                    ChkSecurity.Checked = false;
                TxtConfidentInfo.Text = objpatient.ConfidentialData;

                // FillInfoBrak resets the break date picker to now, so it must run before the
                // stored break subject and date are written into the controls; run afterwards, it
                // would overwrite them.
                if (objpatient.BreakFlagCode == "1")
                {
                    chkBrakFlag.Checked = true;
                    FillInfoBrak();
                    TxtBreakLabel.Text = objpatient.BreakSubject;
                    DTPBreakDate.DateValue = objpatient.BreakDate;
                }
                else
                {
                    chkBrakFlag.Checked = false;
                    FillInfoBrak();
                }
                // The stop part follows the same order: FillInfoStop resets the stop date, and
                // EnableInfoStop locks the stop and break controls when stopped. Only after that
                // are the stored reason and date filled in.
                if (objpatient.StopFlagCode == "1")
                {
                    chkStopFlag.Checked = true;
                    FillInfoStop();
                    EnableInfoStop();
                    // StopCode holds the reason's label text, since UpdateStopInfo saves
                    // SelectedItem.Text into it. The referential entry is therefore looked up by
                    // label to get the code the drop-down uses as item value. The nested
                    // assignment sets the property twice to the same code.
                    DrpStopLabel.SelectedValue = (DrpStopLabel.SelectedValue = CommunManager.ReferencielsGet("Label", objpatient.StopCode, "INDESIRABLEEVENT").Code);
                    DTPStopDate.DateValue = objpatient.StopDate;
                    
                }
                else
                {
                    chkStopFlag.Checked = false;
                    FillInfoStop();
                    EnableInfoStop();
                }
                if (objpatient.SignFlagCode == "1")
                    ChkSign.Checked = true;
                else
                    ChkSign.Checked = false;

                // The activity checkbox shows ActivityFlagCode. The activity flag itself changes
                // only in the break and stop steps, which set ActivityFlagCode directly.
                if (objpatient.ActivityFlagCode == "1")
                    ChkActive.Checked = true;
                else
                    ChkActive.Checked = false;                
            }
        }

        /// <summary>
        /// Stop reasons come from referential list "INDESIRABLEEVENT", with the label as item text
        /// and the code as item value. The list is cleared first, so a repeated call does not
        /// duplicate items.
        /// </summary>
        private void FillDrps()
        {
            //Fill lightDorpDown of StopLabel
            List<Referenciel> lstreferenciel = new List<Referenciel>();
            lstreferenciel = CommunManager.ReferencielsList("AllKey", "", "INDESIRABLEEVENT");

            DrpStopLabel.Items.Clear();
            foreach (Referenciel item in lstreferenciel)
            {
                DrpStopLabel.Items.Add(new ListItem(item.Label, item.Code));
            }
            // The situation and sex lists are filled by shared helpers (the sex list uses the
            // profile culture) and are then sorted.
            Objects.Commun.Commun.FillDrpReferenciel("SITUATION", DrpSitiation);
            Objects.Commun.Commun.FillDrp("SEXE", DrpSexe, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpSitiation, true);
            Objects.Commun.Commun.SortDrp(DrpSexe, true);
        }

        /// <summary>
        /// Cancel only closes the popup in the browser through an Anthem script; nothing is saved.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }

        /// <summary>
        /// Compares the stop date with the patient's last visit from FollowUpGet("LastVisite").
        /// Text that is not a date raises an invalid-date alert. A date earlier than the last
        /// follow-up raises an alert with both dates put in for #1 and #2. Both cases return false;
        /// a date equal to or after the last visit returns true.
        /// </summary>
        private bool ValidateStopDate()
        {
            FollowUp objlastfup = new FollowUp();
            // The last-visit lookup runs before the date text is checked, so it happens even when
            // the text is not a date.
            objlastfup = ProjectManager.FollowUpGet("LastVisite", this.ProjectCode, "", this.PatientCode, "00", Profile.Culture);
            if (Objects.Commun.Commun.IsDate(this.DTPStopDate.TextValue) == true)
            {
                if (Convert.ToDateTime(DTPStopDate.TextValue) < objlastfup.FollowupDate)
                {
                    MessageManager.AlertMsg(global::Resources.Messages.MsgStopDateMustBeInferieurToDernierFupDate.Replace("#1", this.DTPStopDate.TextValue).Replace("#2", objlastfup.FollowupDate.ToShortDateString()));
                    return false;
                }
                return true;
            }
            else
            {
                MessageManager.AlertMsg(global::Resources.Messages.MsgInvalidDate.Replace("#1", this.DTPStopDate.TextValue));
                return false;
            }
        }

        /// <summary>
        /// Applies the same rules as ValidateStopDate to the break date, with the break message.
        /// </summary>
        private bool ValidateBreakDate()
        {
            FollowUp objlastfup = ProjectManager.FollowUpGet("LastVisite", this.ProjectCode, "", this.PatientCode, "00", Profile.Culture);
            if (Objects.Commun.Commun.IsDate(this.DTPBreakDate.TextValue) == true)
            {
                if (Convert.ToDateTime(DTPBreakDate.TextValue) < objlastfup.FollowupDate)
                {
                    MessageManager.AlertMsg(global::Resources.Messages.MsgBreakDateMustBeInferieurToDernierFupDate.Replace("#1", this.DTPBreakDate.TextValue).Replace("#2", objlastfup.FollowupDate.ToShortDateString()));
                    return false;
                }
                return true;
            }
            else
            {
                MessageManager.AlertMsg(global::Resources.Messages.MsgInvalidDate.Replace("#1", this.DTPBreakDate.TextValue));
                return false;
            }

        }

        /// <summary>
        /// Order of the save: page validators; the stop and break date checks when their boxes are
        /// checked; form values copied onto the list patient; the break and stop steps;
        /// PatientUpdate; a change trace; follow-ups reprocessed if the inscription date changed;
        /// and finally a reload of the opener page.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (this.Page.IsValid)
            {
                // These checks end the save before anything is written. The break and stop steps
                // repeat the last-visit comparison, but for a return from break (box unchecked)
                // this early check does not run.
                if (chkStopFlag.Checked)
                {
                    if (!this.ValidateStopDate())
                        return;
                }
                if (chkBrakFlag.Checked)
                {
                    if (!this.ValidateBreakDate())
                        return;
                }
                bool FlagChangeInscriptionDate = false;
                Patient objpatient = new Patient();
                #region Update Data
                // The list position is worked out again from the two Session indexes through
                // GetIndex, not taken from FillEdit.
                int index = Objects.Commun.Commun.GetIndex((int)Session["PatientCurrentPageIndex"], RowByPage, (int)Session["PatientCurrentIndex"]);
                if (CurrentViewList.Count > index)
                {
                    objpatient = CurrentViewList[index];
                    // The display labels are captured before editing, so that after the update
                    // each can be compared with its new value for the trace.
                    string patientbfr = objpatient.PatientCode;
                    string beginbfr = objpatient.BeginTreatementDateLabel;
                    string stautsbfr = objpatient.StatusLabel;
                    string agebfr = objpatient.BirthDateLabel;
                    string sexbfr = objpatient.SexLabel;
                    string famillybfr = objpatient.FamilySituationLabel;
                    string confidentialbfr = objpatient.ConfidentialData;
                    string breakbfr = objpatient.BreakFlagLabel;
                    string breaksubjectbfr = objpatient.BreakSubject;
                    string stopflagbfr = objpatient.StopFlagLabel;
                    string stopdatebfr = objpatient.StopDateLabel;
                    string stop = objpatient.StopLabel;
                    string endofprogrammflag = objpatient.EndOfProgrammFlagLabel;
                    string endofprogrammdate = objpatient.DateEndOfProgrammLabel;
                    string address = objpatient.AddressComplete;

                    objpatient.Name = TxtName.Text;
                    objpatient.FirstName = TxtFirstName.Text;

                    objpatient.BirthDate = DTPBirthDate.DateValue;
                    objpatient.FamilySituationCode = DrpSitiation.SelectedValue;
                    objpatient.SexCode = DrpSexe.SelectedValue;
                    // An empty hospitalization or disease date is stored as the fixed date parsed
                    // from the literal. Any other text goes through Convert.ToDateTime, which
                    // throws on text that is not a date.
                    if (string.IsNullOrEmpty(this.DTPHospitalizationDate.TextValue))
                        objpatient.HospitalizationDate = Convert.ToDateTime("01/01/2040");
                    else
                        objpatient.HospitalizationDate = Convert.ToDateTime(this.DTPHospitalizationDate.TextValue);

                    if (string.IsNullOrEmpty(this.DTPDeseaseDate.TextValue))
                        objpatient.DeseaseDate = Convert.ToDateTime("01/01/2040");
                    else
                        objpatient.DeseaseDate = Convert.ToDateTime(this.DTPDeseaseDate.TextValue);

                    objpatient.ConfidentialData = TxtConfidentInfo.Text;
                    // The begin-treatment and inscription dates are parsed directly, so text that
                    // is not a date throws here.
                    objpatient.BeginTreatementDate = Convert.ToDateTime(this.DTPBeginTreatementDate.TextValue);

                    if (ChkSecurity.Checked)
                        objpatient.SecurityFlagCode = "1";
                    else
                        objpatient.SecurityFlagCode = "0";

                    // The inscription date counts as changed when its short-date text differs from
                    // the picker's text. The result decides whether follow-ups are reprocessed
                    // after the update.
                    if (objpatient.InscriptionDate.ToShortDateString() != this.DTPInscriptionDate.TextValue)
                        FlagChangeInscriptionDate = true;

                    objpatient.InscriptionDate = Convert.ToDateTime(this.DTPInscriptionDate.TextValue);

                    if (ChkSign.Checked)
                        objpatient.SignFlagCode = "1";
                    else
                        objpatient.SignFlagCode = "0";

                    #region Update Break, Stop Informations ...

                    // The old break and stop states come from the stored codes. Only "0" counts as
                    // off, so any other value, including empty, is treated as on.
                    bool blnstopflag  = true;
                    bool blnbreakflag = true;
                    if (objpatient.BreakFlagCode == "0") { blnbreakflag = false; }
                    if (objpatient.StopFlagCode == "0") { blnstopflag = false; }
                    // Flag is cleared so that only the break and stop steps below can set it.
                    objpatient.Flag = false;
                    // Break is handled before stop. Each method can already write doctor
                    // assignments, follow-ups, batches and events to storage, so a stop refused
                    // after a break (or return) was written does not abort: the patient is saved
                    // with that break.
                    objpatient = UpdateBreakInfo(objpatient, blnbreakflag);
                    objpatient = UpdateStopInfo(objpatient, blnstopflag);                    
                    // Traces: the break box is newly checked (old state false) and applied, so
                    // BreakFlagCode becomes "1". If the stop step then sets Flag, false == true
                    // fails and the save goes on. If the break state stayed as it was and a step
                    // set Flag, the two sides match, and Save returns before PatientUpdate.
                    if (objpatient.Flag && blnbreakflag == (objpatient.BreakFlagCode != "0"))
                        return;

                    #endregion Update Break, Stop Informations ...

                    // On every update, the created and modified fields are both set to now and to
                    // the current user.
                    objpatient.CreatedDate = DateTime.Now;
                    objpatient.CreatedBy = this.Page.User.Identity.Name;
                    objpatient.ModifiedDate = System.DateTime.Now ;
                    objpatient.ModifiedBy = this.Page.User.Identity.Name;
                    objpatient.LastUpdate = System.DateTime.Now;

                    // Writes the patient in "Update" mode; the trace below is built only after
                    // this, from the values the patient holds now.
                    ProjectManager.PatientUpdate("Update", objpatient);

                    // Each captured value becomes "old-->new" when it changed, or an empty string
                    // when it did not. For example, a label going from A to B gives "A-->B".
                    if (patientbfr != objpatient.PatientCode)
                        patientbfr = patientbfr + "-->" + objpatient.PatientCode;
                    else
                        patientbfr = string.Empty;

                    if (beginbfr != objpatient.BeginTreatementDateLabel)
                        beginbfr = beginbfr + "-->" + objpatient.BeginTreatementDateLabel;
                    else
                        beginbfr = string.Empty;

                    if (stautsbfr != objpatient.StatusLabel)
                        stautsbfr = stautsbfr + "-->" + objpatient.StatusLabel;
                    else
                        stautsbfr = string.Empty;

                    if (agebfr != objpatient.BirthDateLabel)
                        agebfr = agebfr + "-->" + objpatient.BirthDateLabel;
                    else
                        agebfr = string.Empty;

                    if (sexbfr != objpatient.SexLabel)
                        sexbfr = sexbfr + "-->" + objpatient.SexLabel;
                    else
                        sexbfr = string.Empty;

                    if (famillybfr != objpatient.FamilySituationLabel)
                        famillybfr = famillybfr + "-->" + objpatient.FamilySituationLabel;
                    else
                        famillybfr = string.Empty;

                    if (confidentialbfr != objpatient.ConfidentialData)
                        confidentialbfr = confidentialbfr + "-->" + objpatient.ConfidentialData;
                    else
                        confidentialbfr = string.Empty;

                    if (breakbfr != objpatient.BreakFlagLabel)
                        breakbfr = breakbfr + "-->" + objpatient.BreakFlagLabel;
                    else
                        breakbfr = string.Empty;

                    if (breaksubjectbfr != objpatient.BreakSubject)
                        breaksubjectbfr = breaksubjectbfr + "-->" + objpatient.BreakSubject;
                    else
                        breaksubjectbfr = string.Empty;
                    if (stopflagbfr != objpatient.StopFlagLabel)
                        stopflagbfr = stopflagbfr + "-->" + objpatient.StopFlagLabel;
                    else
                        stopflagbfr = string.Empty;

                    if (stopdatebfr != objpatient.StopDateLabel)
                        stopdatebfr = stopdatebfr + "-->" + objpatient.StopDateLabel;
                    else
                        stopdatebfr = string.Empty;

                    if (stop != objpatient.StopLabel)
                        stop = stop + "-->" + objpatient.StopLabel;
                    else
                        stop = string.Empty;

                    if (endofprogrammflag != objpatient.EndOfProgrammFlagLabel)
                        endofprogrammflag = endofprogrammflag + "-->" + objpatient.EndOfProgrammFlagLabel;
                    else
                        endofprogrammflag = string.Empty;

                    if (endofprogrammdate != objpatient.DateEndOfProgrammLabel)
                        endofprogrammdate = endofprogrammdate + "-->" + objpatient.DateEndOfProgrammLabel;
                    else
                        endofprogrammdate = string.Empty;

                    if (address != objpatient.AddressComplete)
                        address = address + "-->" + objpatient.AddressComplete;
                    else
                        address = string.Empty;                   

                    // Builds one trace line of fifteen "caption:change" pairs; a field that did
                    // not change shows an empty change after its caption.
                    string msgTrace = string.Format(
                        "{0}:{1}, {2}:{3}, {4}:{5}, {6}:{7}, {8}:{9}, {10}:{11}, {12}:{13}, {14}:{15}, {16}:{17}, {18}:{19}, {20}:{21}, {22}:{23}, {24}:{25}, {26}:{27}, {28}:{29}",
                        Resources.Projects.LblPatient, patientbfr,
                        Resources.Projects.LblBeginTreatement, beginbfr,
                        Resources.Projects.LblProgramm, stautsbfr,
                        Resources.Projects.LblAge, agebfr,
                        Resources.Projects.LblSexe, sexbfr,
                        Resources.Projects.LblFamillySituation, famillybfr,
                        Resources.Projects.LblConfidentialInfo, confidentialbfr,
                        Resources.Projects.LblBreak, breakbfr,
                        Resources.Projects.LblBreakSubject, breaksubjectbfr,
                        Resources.Projects.LblStopFlag, stopflagbfr,
                        Resources.Projects.LblStopDate, stopdatebfr,
                        Resources.Projects.LblStopSubject, stop,
                        Resources.Projects.LblCompletedProgramm, endofprogrammflag,
                        Resources.Projects.LblBreakDate, endofprogrammdate,
                        Resources.Projects.LblAdr, address);

                    // The trace is recorded with the codes "3" and "2" against the patient's
                    // project and patient codes.
                    Objects.Commun.Commun.CreateTrace("3", "2", msgTrace , objpatient.ProjectCode, objpatient.PatientCode, "", "");

                    // This patient's follow-ups are reprocessed only when the inscription date
                    // text differed from the stored one.
                    if (FlagChangeInscriptionDate)
                    {
                        ProjectManager.FollowUpsManagment("AllActionForOnePateint", objpatient.ProjectCode, "", objpatient.PatientCode);
                    }
                    // Reloads the opener window so its list shows the saved values; the popup
                    // itself stays open.
                    Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                }
                #endregion Update Data
            }
        }

        /// <summary>
        /// Applies a change of the break checkbox and returns the patient unchanged when the box
        /// matches the old state. Checking it checks the break date against the last visit and
        /// marks the patient suspended. It then turns off the active doctor assignment, deletes
        /// follow-ups, runs batch treatment and logs an event. Unchecking it checks the return date
        /// and reopens the patient. It then turns the last doctor back on, regenerates follow-ups,
        /// sets earlier follow-ups to status "02" and logs events.
        /// </summary>
        private Patient UpdateBreakInfo(Patient objpatient, bool oldBrakFlag)
        {
            if (oldBrakFlag == chkBrakFlag.Checked)
            {
                return objpatient;
            }
            if (chkBrakFlag.Checked)
            {
                // A break date that does not parse sets Flag and returns before any write. The
                // stop step still runs; then Save returns before PatientUpdate, because the break
                // state is unchanged.
                if (!Objects.Commun.Commun.IsDate(DTPBreakDate.TextValue))
                {
                    objpatient.Flag = true;
                    return objpatient;
                }
                #region Get Last visit for the patient and compare values

                FollowUp objflwup = new FollowUp();
                objflwup = ProjectManager.FollowUpGet("LastVisite", this.ProjectCode, "", this.PatientCode, "00", Profile.Culture);
                // A break date before the last visit gives an alert and returns without setting
                // Flag. The old break state is kept, and Save goes on unless the stop step sets
                // Flag.
                if (objflwup.FollowupDate > Convert.ToDateTime(DTPBreakDate.TextValue))
                {
                    MessageManager.AlertMsg(global::Resources.Messages.MsgBreakDateMustBeInferieurToDernierFupDate.Replace("#1", this.DTPBreakDate.DateValue.ToShortDateString()).Replace("#2", objflwup.FollowupDate.ToShortDateString()));
                    return objpatient;
                }

                #endregion Get Last visit for the patient and compare values

                #region Update Break Informations

                // These patient break fields are stored only by the later PatientUpdate in Save,
                // while the calls below write to storage at once.
                objpatient.BreakFlagCode = "1";
                objpatient.StatusCode = "SUSPENDED";
                objpatient.BreakSubject = TxtBreakLabel.Text;
                objpatient.BreakDate = Convert.ToDateTime(DTPBreakDate.TextValue);

                #endregion Update Break Informations

                #region Update Last doctor in charge
                PatientResponsibilitie objpatientresp = new PatientResponsibilitie();                              
                // Only the assignment active at the current time is looked up. With no doctor key,
                // assignments, follow-ups and batches are left alone, and only the event below is
                // logged.
                objpatientresp = ProjectManager.PatientResponsibilitieGet("Active", ProjectCode, PatientCode, DateTime.Now, Profile.Culture );
                if (!string.IsNullOrEmpty(objpatientresp.DoctorKey))
                {
                    objpatientresp.ActivityFlagCode = "0";
                    objpatientresp.CreatedDate = DateTime.Now;
                    objpatientresp.CreatedBy = this.Page.User.Identity.Name;
                    objpatientresp.ModifiedDate = System.DateTime.Now;
                    objpatientresp.ModifiedBy = this.Page.User.Identity.Name;
                    objpatientresp.LastUpdate = System.DateTime.Now;

                    ProjectManager.PatientResponsibilitieUpdate("Update", objpatientresp);

                    // All of the patient's follow-ups are deleted once the assignment is turned
                    // off.
                    ProjectManager.FollowUpDelete("AllActionForPatientCode", this.ProjectCode, "", this.PatientCode, "00");

                    #region Update batches
                    Objects.Projects.Project objPrj = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                    // The batch treatment mode depends on the project's proportioning type: "3" or
                    // "1" uses "05", and any other value uses "02".
                    if (objPrj.ProportioningTypeCode == "3" || objPrj.ProportioningTypeCode == "1")
                        ProjectManager.BatchTreatment("05", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatientresp.DoctorKey, this.Page.User.Identity.Name);
                    else
                        ProjectManager.BatchTreatment("02", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatientresp.DoctorKey, this.Page.User.Identity.Name);
                    #endregion Update batches

                }
                #endregion Update Last doctor in charge   

                #region Record event
                // The break event carries the subject text and the break date from the picker.
                ProjectManager.EventsInsertAuto("PATIENT", objpatient.ProjectCode, "4", "", "", "5", objpatient.PatientCode, ProjectCode + "|" + objpatient.PatientCode, TxtBreakLabel.Text, this.Page.User.Identity.Name, DTPBreakDate.DateValue);
                #endregion Record event
            }
            else
            {
                // An unchecked box means a return from break; the return date must parse, or Flag
                // is set and nothing is written.
                if (!Objects.Commun.Commun.IsDate(DTPReturnDate.TextValue))
                {
                    objpatient.Flag = true;
                    return objpatient;
                }

                #region Get Last visit for the patient and compare values

                FollowUp objflwup = new FollowUp();
                objflwup = ProjectManager.FollowUpGet("LastVisite", this.ProjectCode, "", this.PatientCode, "00", Profile.Culture);
                // A return date before the last visit gives an alert (using the break-date
                // message) and returns with nothing changed and Flag unset.
                if (objflwup.FollowupDate > Convert.ToDateTime(DTPReturnDate.TextValue))
                {
                    MessageManager.AlertMsg(global::Resources.Messages.MsgBreakDateMustBeInferieurToDernierFupDate.Replace("#1", this.DTPReturnDate.DateValue.ToShortDateString()).Replace("#2", objflwup.FollowupDate.ToShortDateString()));
                    return objpatient;
                }

                #endregion Get Last visit for the patient and compare values

                #region Update Break Informations

                objpatient.BreakFlagCode = "0";
                // The return date is taken from the picker's DateValue, while the comparison above
                // parses its TextValue.
                objpatient.ReturnDate = DTPReturnDate.DateValue;
                objpatient.StatusCode = "OPENED";
                #endregion Update Break Informations

                #region Update Last doctor in charge

                PatientResponsibilitie objpatientresp = new PatientResponsibilitie();
                // The last responsible doctor ("LastResponsibles") is used here, not the active
                // one; the break step turned the active assignment off.
                objpatientresp = ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);
                if (!string.IsNullOrEmpty(objpatientresp.DoctorKey))
                {
                    objpatientresp.ActivityFlagCode = "1";
                    objpatientresp.CreatedDate = DateTime.Now;
                    objpatientresp.CreatedBy = this.Page.User.Identity.Name;
                    objpatientresp.ModifiedDate = System.DateTime.Now;
                    objpatientresp.ModifiedBy = this.Page.User.Identity.Name;
                    objpatientresp.LastUpdate = System.DateTime.Now;

                    ProjectManager.PatientResponsibilitieUpdate("Update", objpatientresp);

                    #region Regenerate follow ups

                    // Follow-ups are regenerated after the doctor is turned back on, so the list
                    // read below already includes them.
                    ProjectManager.FollowUpsManagment("AllActionForOnePatient", ProjectCode, "", PatientCode);
                    #endregion Regenerate follow ups

                    #region Update batches
                    Objects.Projects.Project objPrj = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                    if (objPrj.ProportioningTypeCode == "3" || objPrj.ProportioningTypeCode == "1")
                        ProjectManager.BatchTreatment("05", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatientresp.DoctorKey, this.Page.User.Identity.Name);
                    else
                        ProjectManager.BatchTreatment("02", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatientresp.DoctorKey, this.Page.User.Identity.Name);
                    #endregion Update batches

                    #region Update form status and add event

                    DataTable dtrbles = new DataTable();
                    // Reads the patient's follow-ups in "FollowuPatient" mode, by project and
                    // patient code; every other argument is passed empty, as now, or as a fixed
                    // code.
                    dtrbles = ProjectManager.FollowUpList("FollowuPatient", 0, this.ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", this.PatientCode, "", "", "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "00", "", "", "", "", "", 0, "", "", Profile.Culture);
                    foreach (DataRow rw in dtrbles.Rows)
                    {
                        // Each follow-up dated strictly before the return date gets status "02"
                        // and the current user and time. It is written back in "Status" mode and
                        // gets its own event carrying the form code; follow-ups on or after the
                        // return date are left as they are.
                        if (Convert.ToDateTime(rw["FollowupDate"].ToString()) < objpatient.ReturnDate)
                        {
                            rw["CreatedBy"] = this.Page.User.Identity.Name;
                            rw["ModifiedBy"] = this.Page.User.Identity.Name;
                            rw["CreatedDate"] = DateTime.Now;
                            rw["ModifiedDate"] = DateTime.Now;
                            rw["LastUpdate"] = DateTime.Now;
                            rw["FollowupStatusCode"] = "02";

                            ProjectManager.FollowUpUpdateRow("Status", rw);

                            // This event takes its text from TxtBreakLabel as it stands on this
                            // request.
                            ProjectManager.EventsInsertAuto("PATIENT", rw["ProjectCode"].ToString(), "9", "", "", "5", rw["PatientCode"].ToString(), rw["ProjectCode"].ToString() + "|" + rw["PatientCode"].ToString() + "|" + rw["FormCode"].ToString(), TxtBreakLabel.Text, this.Page.User.Identity.Name, Convert.ToDateTime(rw["FollowupDate"].ToString()));
                        }
                    }
                    #endregion Update form status and add event

                    // The patient is marked active again only when a last doctor was found.
                    objpatient.ActivityFlagCode = "1";
                }
                #endregion Update Last doctor in charge

                // The return event is logged whether or not a doctor was found.
                ProjectManager.EventsInsertAuto("PATIENT", objpatient.ProjectCode, "6", "", "", "5", objpatient.PatientCode, ProjectCode + "|" + objpatient.PatientCode, "", this.Page.User.Identity.Name, DTPReturnDate.DateValue);
            }
            // Save replaces its reference with this return value before running the stop step.
            return objpatient;
        }

        /// <summary>
        /// Applies a change of the stop checkbox. Unchecking a stopped patient changes nothing here
        /// beyond the final EnableInfoStop. Checking it needs a stop date that parses and is not
        /// before the last visit, and a last responsible doctor. The patient is then stopped and
        /// marked inactive, the doctor assignment is turned off, follow-ups are deleted, batches
        /// are processed and a stop event is logged.
        /// </summary>
        private Patient UpdateStopInfo(Patient objpatient, bool oldStopFlag)
        {
            // When the states match, the early return skips EnableInfoStop.
            if (oldStopFlag == chkStopFlag.Checked)
            {
                return objpatient;
            }
            if (chkStopFlag.Checked)
            {
                // A stop date that does not parse sets Flag and returns before EnableInfoStop, so
                // the controls keep their current state.
                if (!Objects.Commun.Commun.IsDate(DTPStopDate.TextValue))
                {
                    objpatient.Flag = true;
                    return objpatient;
                }

                #region Get Last visit for the patient and compare values
                FollowUp objflwup = new FollowUp();
                objflwup = ProjectManager.FollowUpGet("LastVisite", this.ProjectCode, "", this.PatientCode, "00", Profile.Culture);
                // A stop date before the last visit gives an alert and returns without setting
                // Flag, so the stop state stays as it was.
                if (objflwup.FollowupDate > Convert.ToDateTime(DTPStopDate.TextValue))
                {
                    MessageManager.AlertMsg(global::Resources.Messages.MsgStopDateMustBeInferieurToDernierFupDate.Replace("#1", this.DTPStopDate.DateValue.ToShortDateString()).Replace("#2", objflwup.FollowupDate.ToShortDateString()));
                    return objpatient;
                }
                
                #endregion Get Last visit for the patient and compare values

                #region Update Stop Informations and last doctor in charge

                PatientResponsibilitie objpatientresp = new PatientResponsibilitie();
                objpatientresp = ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);
                // Stopping needs a last responsible doctor; without one, the patient's fields are
                // not touched.
                if (!string.IsNullOrEmpty(objpatientresp.DoctorKey))
                {
                    objpatient.StopFlagCode = "1";
                    objpatient.ActivityFlagCode = "0";
                    // The stop reason is stored as its visible label text, which FillEdit later
                    // maps back to a code.
                    objpatient.StopCode = DrpStopLabel.SelectedItem.Text;
                    objpatient.StopDate = Convert.ToDateTime(DTPStopDate.TextValue);
                    objpatient.StatusCode = "STOPED";

                    objpatientresp.ActivityFlagCode = "0";
                    objpatientresp.CreatedDate = DateTime.Now;
                    objpatientresp.CreatedBy = this.Page.User.Identity.Name;
                    objpatientresp.ModifiedDate = System.DateTime.Now;
                    objpatientresp.ModifiedBy = this.Page.User.Identity.Name;
                    objpatientresp.LastUpdate = System.DateTime.Now;

                    ProjectManager.PatientResponsibilitieUpdate("Update", objpatientresp);

                    ProjectManager.FollowUpDelete("AllActionForPatientCode", this.ProjectCode, "", this.PatientCode, "00");

                    #region Update batches
                    Objects.Projects.Project objPrj = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                    if (objPrj.ProportioningTypeCode == "3" || objPrj.ProportioningTypeCode == "1")
                        ProjectManager.BatchTreatment("05", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatientresp.DoctorKey, this.Page.User.Identity.Name);
                    else
                        ProjectManager.BatchTreatment("02", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatientresp.DoctorKey, this.Page.User.Identity.Name);
                    #endregion Update batches

                    // The stop event takes its project and patient codes from the assignment
                    // record, and the reason text and stop date from the form.
                    ProjectManager.EventsInsertAuto("PATIENT", objpatientresp.ProjectCode, "5", "", "", "5", objpatientresp.PatientCode, ProjectCode + "|" + objpatientresp.PatientCode, DrpStopLabel.SelectedItem.Text, this.Page.User.Identity.Name, DTPStopDate.DateValue);

                    // If this event is directly linked to EventSheet
                    if (Objects.Commun.Commun.IsLinkedToFEI(DrpStopLabel.SelectedValue))
                    {
                        // The new window gets the URL-encoded codes and the reason text. The two
                        // scripts run in order, so the event sheet opens before this popup closes.
                        Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?ProjectCode="
                            + HttpUtility.UrlEncode(this.ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(this.PatientCode) + "&EventCode=" + HttpUtility.UrlEncode(this.DrpStopLabel.SelectedItem.Text) + "&Mode=New02" + "\",'PatientNew','left=100,top=100,width=710,height=550,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");

                        // Close form after add events
                        Anthem.Manager.AddScriptForClientSideEval("window.close();");
                    }
                }
                else
                {
                    // Without a doctor: an alert, Flag set, and the box unchecked with the stop
                    // controls hidden again; Save then returns unless the break state changed.
                    MessageManager.AlertMsg(global::Resources.Messages.MsgDeniedStopedPatient);
                    objpatient.Flag = true;
                    chkStopFlag.Checked = false;
                    FillInfoStop();
                }
                #endregion Update Stop Informations                
            }
            // Locks or unlocks the stop and break controls from the box's final state, after any
            // unchecking above.
            EnableInfoStop();
            return objpatient;
        }

       
        /// <summary>
        /// Opens the new-patient window for the current project with URL-encoded code and closes
        /// this popup; nothing is saved.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + Session["SitePath"].ToString() 
                + "/Modules/Projects/WebUI/PatientAdvancedParameter.aspx?ProjectCode="
                +  HttpUtility.UrlEncode(this.ProjectCode) + "\",'PatientNew','left=10,top=150,width=980,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");

            // Close form after add events
            Anthem.Manager.AddScriptForClientSideEval("window.close();");
        }

        /// <summary>
        /// Moves to the next row only within the current page; it needs a later patient in the list
        /// and a row index below RowByPage - 1. With RowByPage 10 and row 9, nothing happens, since
        /// crossing pages is left to the page buttons.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (Objects.Commun.Commun.GetIndex((int)Session["PatientCurrentPageIndex"], RowByPage, (int)Session["PatientCurrentIndex"]) < CurrentViewList.Count - 1)
            {
                if ((int)Session["PatientCurrentIndex"] < RowByPage - 1)
                {
                    Session["PatientCurrentIndex"] = (int)Session["PatientCurrentIndex"] + 1;
                    FillEdit((int)Session["PatientCurrentIndex"]);
                    // Each move also reloads the opener page.
                    Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
                }
            }
        }

        /// <summary>
        /// Goes back one row within the page; at row 0 nothing happens, even when earlier pages
        /// exist.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["PatientCurrentIndex"] > 0)
            {
                Session["PatientCurrentIndex"] = (int)Session["PatientCurrentIndex"] - 1;
                FillEdit((int)Session["PatientCurrentIndex"]);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }            
        }

        /// <summary>
        /// Moves to row 0 of the previous page; on page 0 nothing happens.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["PatientCurrentPageIndex"] != 0)
            {
                Session["PatientCurrentPageIndex"] = (int)Session["PatientCurrentPageIndex"] - 1;
                Session["PatientCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }

        /// <summary>
        /// Moves to row 0 of the next page unless already on page NumPage - 1. With NumPage 3,
        /// pages 0 and 1 can move forward and page 2 cannot.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["PatientCurrentPageIndex"] != (NumPage - 1))
            {
                Session["PatientCurrentPageIndex"] = (int)Session["PatientCurrentPageIndex"] + 1;
                Session["PatientCurrentIndex"] = 0;
                FillEdit(0);
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }

        /// <summary>
        /// Always jumps to the first row of the first page and reloads the opener, even when
        /// already there.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["PatientCurrentPageIndex"] = 0;
            Session["PatientCurrentIndex"] = 0;
            FillEdit(0);
            Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
        }

        /// <summary>
        /// Jumps to row 0 of the last page, NumPage - 1; nothing happens when already on it.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["PatientCurrentPageIndex"] != (NumPage - 1))
            {
                Session["PatientCurrentPageIndex"] = NumPage - 1;
                Session["PatientCurrentIndex"] = 0;
                FillEdit(0); 
                Anthem.Manager.AddScriptForClientSideEval("window.opener.location=window.opener.location;");
            }
        }

        /// <summary>
        /// Checks the four main dates. It returns false without a message when any of them is not a
        /// date. Otherwise the project launch date must not be later than any of them, and the
        /// inscription and begin-treatment dates must each be on or after the disease and
        /// hospitalization dates. The checks run in that order, and the first failure shows its own
        /// message.
        /// </summary>
        private bool IsValidateDate()
        {
            if (Objects.Commun.Commun.IsDate(DTPBeginTreatementDate.TextValue) == false)
                return false;
            if (Objects.Commun.Commun.IsDate(DTPDeseaseDate.TextValue) == false)
                return false;
            if (Objects.Commun.Commun.IsDate(DTPHospitalizationDate.TextValue) == false)
                return false;
            if (Objects.Commun.Commun.IsDate(DTPInscriptionDate.TextValue) == false)
                return false;

            Objects.Projects.Project objPrj = new Objects.Projects.Project();

            // The project is loaded by code to get its launch date.
            objPrj = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            if ((objPrj.LaunchDate > Convert.ToDateTime(DTPBeginTreatementDate.TextValue)) || (objPrj.LaunchDate > Convert.ToDateTime(DTPDeseaseDate.TextValue)) ||
                (objPrj.LaunchDate > Convert.ToDateTime(DTPHospitalizationDate.TextValue)) || (objPrj.LaunchDate > Convert.ToDateTime(DTPInscriptionDate.TextValue)))
            {
                MessageManager.AlertMsg(global::Resources.Messages.MsgAlertDatesMustBeSupLaunchDate.Replace("#date", objPrj.LaunchDate.ToShortDateString()));
                return false;
            }
            else
            {
                // Example: an inscription date earlier than the disease date fails here, and the
                // hospitalization and begin-treatment comparisons are not reached.
                if (Convert.ToDateTime(DTPInscriptionDate.TextValue) < Convert.ToDateTime(DTPDeseaseDate.TextValue))
                {
                    MessageManager.AlertMsg(global::Resources.Messages.MsgAlertDateInscritMustBeSupDeseaseDate);
                    return false;
                }
                else
                {
                    if (Convert.ToDateTime(DTPInscriptionDate.TextValue) < Convert.ToDateTime(DTPHospitalizationDate.TextValue))
                    {
                        MessageManager.AlertMsg(global::Resources.Messages.MsgAlertDateInscritMustBeSupHospDate);
                        return false;
                    }
                    else
                    {
                        if (Convert.ToDateTime(DTPBeginTreatementDate.TextValue) < Convert.ToDateTime(DTPDeseaseDate.TextValue))
                        {
                            MessageManager.AlertMsg(global::Resources.Messages.MsgAlertDateBeginTreatMustBeSupDeseaseDate);
                            return false;
                        }
                        else
                        {
                            if (Convert.ToDateTime(DTPBeginTreatementDate.TextValue) < Convert.ToDateTime(DTPHospitalizationDate.TextValue))
                            {
                                MessageManager.AlertMsg(global::Resources.Messages.MsgAlertDateBeginTreatMustBeSupHospDate);
                                return false;
                            }
                            else
                            {
                                return true;
                            }
                        }
                    }
                }
            }           
        }

        /// <summary>
        /// Shows or hides the stop controls to match the box and resets the stop date to now.
        /// </summary>
        protected void chkStopFlag_CheckedChanged(object sender, EventArgs e)
        {            
            FillInfoStop();           
        }

        /// <summary>
        /// Unchecking the break box shows the return date, preset to now; checking it hides the
        /// return date. FillInfoBrak then shows or hides the break controls.
        /// </summary>
        protected void chkBrakFlag_CheckedChanged(object sender, EventArgs e)
        {
            if (!chkBrakFlag.Checked)
            {
                LblReturnDate.Visible = true;
                DTPReturnDate.Visible = true;
                DTPReturnDate.DateValue = System.DateTime.Now;
            }
            else
            {
                LblReturnDate.Visible = false;
                DTPReturnDate.Visible = false;
            }
            FillInfoBrak();
                        
        }

        /// <summary>
        /// Checks the stop box and refreshes the stop controls to match.
        /// </summary>
        private void FillCanStop()
        {
            chkStopFlag.Checked = true;
            FillInfoStop();
        }

        /// <summary>
        /// Checks the break box and refreshes the break controls to match.
        /// </summary>
        private void FillCanBrak()
        {
            chkBrakFlag.Checked = true;
            FillInfoBrak();            
        }

        /// <summary>
        /// The stop date is always reset to now, and then the four stop controls follow the box. A
        /// caller that needs a stored date must set it after this call.
        /// </summary>
        private void FillInfoStop()
        {
            DTPStopDate.DateValue = System.DateTime.Now;
            LblStopDate.Visible = chkStopFlag.Checked;
            LblStopLabel.Visible = chkStopFlag.Checked;
            DrpStopLabel.Visible = chkStopFlag.Checked;
            DTPStopDate.Visible = chkStopFlag.Checked; 
        }

        /// <summary>
        /// The break date is always reset to now, and then the four break controls follow the box.
        /// </summary>
        private void FillInfoBrak()
        {
            DTPBreakDate.DateValue = System.DateTime.Now;
            LblBreakDate.Visible = chkBrakFlag.Checked;
            LblBreakLabel.Visible = chkBrakFlag.Checked;
            TxtBreakLabel.Visible = chkBrakFlag.Checked;
            DTPBreakDate.Visible = chkBrakFlag.Checked;
        }

        /// <summary>
        /// Once the stop box is checked, the stop and break controls are all disabled, so the form
        /// can neither undo a stop nor change a break; with the box unchecked they are enabled.
        /// </summary>
        private void EnableInfoStop()
        {
            chkStopFlag.Enabled = !chkStopFlag.Checked;
            LblStopDate.Enabled = !chkStopFlag.Checked;
            LblStopLabel.Enabled = !chkStopFlag.Checked;
            DrpStopLabel.Enabled = !chkStopFlag.Checked;
            DTPStopDate.Enabled = !chkStopFlag.Checked;            
            chkBrakFlag.Enabled = !chkStopFlag.Checked;
            LblBreakDate.Enabled = !chkStopFlag.Checked;
            LblBreakLabel.Enabled = !chkStopFlag.Checked;
            TxtBreakLabel.Enabled = !chkStopFlag.Checked;
            DTPBreakDate.Enabled = !chkStopFlag.Checked;
            // The listed Anthem controls are marked to be re-rendered in the callback response, so
            // their enabled state reaches the browser.
            chkStopFlag.UpdateAfterCallBack = true;
            LblStopDate.UpdateAfterCallBack = true;
            LblStopLabel.UpdateAfterCallBack = true;
            DrpStopLabel.UpdateAfterCallBack = true;
            chkBrakFlag.UpdateAfterCallBack = true;
            LblBreakDate.UpdateAfterCallBack = true;
            LblBreakLabel.UpdateAfterCallBack = true;
            TxtBreakLabel.UpdateAfterCallBack = true;
        }
        #endregion Methods

		#region Accessors

		/// <summary>
		/// Accessor to the current session profile 
		/// </summary> 		
		protected ProfileCommon Profile
		{
			// The current context's profile cast to ProfileCommon; Theme and Culture are read from
			// it for the calendars, lists and lookups.
			get { return ((ProfileCommon)(this.Context.Profile)); }
		}
		/// <summary>
		/// Accessor to the current application instance 
		/// </summary> 
		protected ASP.global_asax ApplicationInstance
		{
			// The current context's application instance cast to the generated global application
			// type.
			get { return ((ASP.global_asax)(this.Context.ApplicationInstance)); }
		}
		#endregion Accessors

        #region Controls Declaration

        /// <summary>
        /// Anthem image buttons for row moves (Prés, Suiv), page moves (PrevPage, NextPage, Debut,
        /// Fin), and New, Save and Cancel.
        /// </summary>
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.ImageButton ImgBtnNew;
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.Panel PnlMenu;
        protected System.Web.UI.WebControls.Label LblName;
        protected Anthem.TextBox TxtName;
        protected System.Web.UI.WebControls.Label LblFirstName;
        protected Anthem.TextBox TxtFirstName;
        protected System.Web.UI.WebControls.Label LblAge;
        /// <summary>
        /// Date pickers have DateValue and TextValue; the code parses and checks TextValue, and
        /// assigns DateValue directly.
        /// </summary>
        protected Privetec.Web.Controls.DatePicker DTPBirthDate;
        protected System.Web.UI.WebControls.Label LblSitiation;
        protected Anthem.DropDownList DrpSitiation;
        protected System.Web.UI.WebControls.Label LblSexe;
        protected Anthem.DropDownList DrpSexe;
        protected System.Web.UI.WebControls.Label LblDesease;
        protected Privetec.Web.Controls.DatePicker DTPDeseaseDate;
        protected System.Web.UI.WebControls.Label LblHospitalization;
        protected Privetec.Web.Controls.DatePicker DTPHospitalizationDate;
        protected System.Web.UI.WebControls.Label LblInscription;
        protected Privetec.Web.Controls.DatePicker DTPInscriptionDate;
        protected System.Web.UI.WebControls.Label LblBeginTreatement;
        protected Privetec.Web.Controls.DatePicker DTPBeginTreatementDate;
        protected System.Web.UI.WebControls.Label LblConfidentInfo;
        protected Anthem.TextBox TxtConfidentInfo;
        protected Anthem.CheckBox ChkSign;
        protected Anthem.CheckBox ChkSecurity;
        protected Anthem.CheckBox ChkActive;
        /// <summary>
        /// Break controls: the checkbox, break date, return date and subject, shown or hidden by
        /// FillInfoBrak and chkBrakFlag_CheckedChanged.
        /// </summary>
        protected Anthem.CheckBox chkBrakFlag;
        protected Anthem.Panel PnlBreak;
        protected Anthem.Label LblBreakDate;
        protected Privetec.Web.Controls.DatePicker DTPBreakDate;
        protected Anthem.Label LblReturnDate;
        protected Privetec.Web.Controls.DatePicker DTPReturnDate;
        protected Anthem.Label LblBreakLabel;
        protected Anthem.TextBox TxtBreakLabel;
        /// <summary>
        /// Stop controls: the checkbox, stop date and reason list, shown or hidden by FillInfoStop
        /// and locked by EnableInfoStop.
        /// </summary>
        protected Anthem.CheckBox chkStopFlag;
        protected Anthem.Panel PnlStop;
        protected Anthem.Label LblStopDate;
        protected Privetec.Web.Controls.DatePicker DTPStopDate;
        protected Anthem.Label LblStopLabel;
        protected Anthem.DropDownList DrpStopLabel;
        /// <summary>
        /// These validators decide Page.IsValid, which Save checks first.
        /// </summary>
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator2;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator5;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator6;
        protected Anthem.Panel PnlPatient;
        /// <summary>
        /// Shows the required-field message set on every request in Page_Load.
        /// </summary>
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlEditPatient;

        #endregion Controls Declaration

}
}
