/*
 * Loads one patient of a project, named by the ProjectCode and PatientCode query-string values,
 * into a form whose identity and date fields are disabled, and lets the user change the sign flag,
 * the break (suspend or return) state and the stop state before saving. On the first request
 * Page_Load keeps the codes in view state, fills the dropdowns and then calls FillEdit, which
 * needs those items to exist. Saving reloads the patient, applies the form, and runs
 * UpdateBreakInfo then UpdateStopInfo, which also update care-team rows, follow-ups, batch
 * treatments and events. Either step can set Patient.Flag to refuse the save. A saved patient gets
 * a trace of the changed labels and a refresh of the opener window.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Privetec.Web.Controls;
using Objects.Commun;
using Objects.Projects;
using BLL;
using Anthem;
using Resources;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// User control with Anthem callback controls, so the handlers run during callbacks and change
    /// the page through UpdateAfterCallBack and client script instead of a full reload.
    /// </summary>
    public class Modules_Projects_Controls_EditPatientFromCallCenter : System.Web.UI.UserControl
    {
        #region "Controls"
        /// <summary>
        /// Protected fields matched by ID to the controls declared in the markup. The Anthem types
        /// can re-render after a callback, and the DatePicker fields give both DateValue and
        /// TextValue.
        /// </summary>
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.Panel PnlMenu;
        protected System.Web.UI.WebControls.Label LblName;
        protected Anthem.TextBox TxtName;
        protected System.Web.UI.WebControls.Label LblFirstName;
        protected Anthem.TextBox TxtFirstName;
        protected System.Web.UI.WebControls.Label LblAge;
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
        protected Anthem.CheckBox chkBrakFlag;
        protected Anthem.Panel PnlBreak;
        protected Anthem.Label LblBreakDate;
        protected Privetec.Web.Controls.DatePicker DTPBreakDate;
        protected Anthem.Label LblReturnDate;
        protected Privetec.Web.Controls.DatePicker DTPReturnDate;
        protected Anthem.Label LblBreakLabel;
        protected Anthem.TextBox TxtBreakLabel;
        protected Anthem.CheckBox chkStopFlag;
        protected Anthem.Panel PnlStop;
        protected Anthem.Label LblStopDate;
        protected Privetec.Web.Controls.DatePicker DTPStopDate;
        protected Anthem.Label LblStopLabel;
        protected Anthem.DropDownList DrpStopLabel;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator2;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator5;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator6;
        protected Anthem.Panel PnlPatient;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlEditPatient;
        #endregion
        #region "Attribute"
        /// <summary>
        /// Typed profile of the current user. Its Culture picks the language for the lookups and
        /// its Theme picks the calendar skins.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// Kept in view state so callbacks after the first request still know the project. It is
        /// set once from the query string and reads as "" when it was never set.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (ViewState["EPFC_ProjectCode"] != null)
                {
                    return ViewState["EPFC_ProjectCode"].ToString();
                }
                else { return ""; }
            }
            set { ViewState["EPFC_ProjectCode"] = value; }
        }

        /// <summary>
        /// Same view-state pattern as ProjectCode. An absent PatientCode query value leaves it as
        /// "", and that is what every lookup then receives.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (ViewState["EPFC_PatientCode"] != null)
                {
                    return ViewState["EPFC_PatientCode"].ToString();
                }
                else { return ""; }
            }
            set { ViewState["EPFC_PatientCode"] = value; }
        }
        #endregion
        #region "Events"

        /// <summary>
        /// Runs on every request, callbacks included. The details label and the hover setup are
        /// applied each time, and the rest of the setup only on the first request.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;

            AddSabierToControls();

            if (!this.IsPostBack)
            {
                // Client-side keypress limits of 250 characters for the confidential text and 150
                // for the break subject. These are attributes only and are not checked on the
                // server.
                TxtConfidentInfo.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                TxtBreakLabel.Attributes.Add("onkeypress", "if(this.value.length >= 150) return false;");

                InitilizationGlobalization();

                // Only the first request reads the query string. Later callbacks rely on the
                // values kept in view state.
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                if (Request.QueryString["PatientCode"] != null)
                {
                    PatientCode = Request.QueryString["PatientCode"].ToString();
                }

                // The dropdowns are filled before FillEdit so that the items exist when it assigns
                // SelectedValue on the situation, sex and stop lists.
                FillDrps();

                FillEdit();

                // Each of the eight date pickers is skinned with the user's theme and culture,
                // once, on the first request.
                Objects.Commun.Commun.ApplySkinToCalendar(DTPInscriptionDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBeginTreatementDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPDeseaseDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPHospitalizationDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPStopDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBreakDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPReturnDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBirthDate, Profile.Theme, Profile.Culture);

            }
            // Disabled on every request, so in this control only the sign box and the break and
            // stop fields can be edited. Save still copies these fields' control values onto the
            // patient.
            TxtName.Enabled = false;
            TxtFirstName.Enabled = false;
            DTPBirthDate.Enabled = false;
            DrpSitiation.Enabled = false;
            DrpSexe.Enabled = false;
            DTPDeseaseDate.Enabled = false;
            DTPHospitalizationDate.Enabled = false;
            DTPInscriptionDate.Enabled = false;
            DTPBeginTreatementDate.Enabled = false;
            TxtConfidentInfo.Enabled = false;
            ChkSecurity.Enabled = false;
            ChkActive.Enabled = false;
        }



        #endregion
        #region "Mehods"

        /// <summary>
        /// Sets each caption from the Projects and Commun resource classes. The break and stop
        /// checkbox captions are upper-cased, and both date captions share the same Commun.LblAt
        /// text.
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
            chkBrakFlag.Text = Resources.Projects.LblBreak.ToUpper();
            LblBreakLabel.Text = Resources.Projects.LblBreakSubject;
            LblBreakDate.Text = Resources.Commun.LblAt;
            chkStopFlag.Text = Resources.Projects.LblStopFlag.ToUpper();
            LblStopLabel.Text = Resources.Projects.LblStopSubject;
            LblStopDate.Text = Resources.Commun.LblAt;
            LblBeginTreatement.Text = Resources.Projects.LblBeginTreatement;
            ChkSecurity.Text = Resources.Projects.LblSecurity;
            

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

        }

        /// <summary>
        /// Applies the shared AddSurvol helper to both image buttons. It is called from Page_Load
        /// on every request, not only the first.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Reads the patient with the "PatientCode" lookup for the current codes and culture, then
        /// copies each value into its control. Flag codes equal to "1" check their boxes, and any
        /// other code leaves them unchecked.
        /// </summary>
        private void FillEdit()
        {
            Patient objpatient = new Patient();
            objpatient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
            TxtName.Text = objpatient.Name;
            TxtFirstName.Text = objpatient.FirstName;
            DTPBirthDate.DateValue = objpatient.BirthDate;
            DrpSitiation.SelectedValue = objpatient.FamilySituationCode;
            DrpSexe.SelectedValue = objpatient.SexCode;
            // The hospitalization and disease pickers are set only when the matching label text is
            // non-empty. Otherwise they keep whatever value they already hold.
            if (!string.IsNullOrEmpty(objpatient.HospitalizationDateLabel))
            {
                DTPHospitalizationDate.DateValue = objpatient.HospitalizationDate;
            }
            if (!string.IsNullOrEmpty(objpatient.DeseaseDateLabel))
            {
                DTPDeseaseDate.DateValue = objpatient.DeseaseDate;
            }
            DTPInscriptionDate.DateValue = objpatient.InscriptionDate;
            DTPBeginTreatementDate.DateValue = objpatient.BeginTreatementDate;
            if (objpatient.SecurityFlagCode == "1")
            {
                ChkSecurity.Checked = true;
            }
            else
            {
                ChkSecurity.Checked = false;
            }
            TxtConfidentInfo.Text = objpatient.ConfidentialData;

            // FillInfoBrak resets the break date to now and shows or hides the break fields. That
            // is why the stored subject and date are assigned after it, and why an unset break
            // ends up showing today's date.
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

            // For a stopped patient, FillInfoStop first resets the date to now, and EnableInfoStop
            // then locks the stop and break fields. The stored StopCode holds the label text
            // written by UpdateStopInfo, so it is looked up by "Label" in INDESIRABLEEVENT to get
            // the code the dropdown needs.
            if (objpatient.StopFlagCode == "1")
            {
                chkStopFlag.Checked = true;
                FillInfoStop();
                EnableInfoStop();
                DrpStopLabel.SelectedValue = DrpStopLabel.SelectedValue = BLL.CommunManager.ReferencielsGet("Label", objpatient.StopCode, "INDESIRABLEEVENT").Code;
                DTPStopDate.DateValue = objpatient.StopDate;

            }
            else
            {
                chkStopFlag.Checked = false;
                FillInfoStop();
                EnableInfoStop();
            }

            if (objpatient.SignFlagCode == "1")
            {
                ChkSign.Checked = true;
            }
            else
            {
                ChkSign.Checked = false;
            }

            if (objpatient.ActivityFlagCode == "1")
                ChkActive.Checked = true;
            else
                ChkActive.Checked = false;


        }

        /// <summary>
        /// The stop list is cleared and then rebuilt from the INDESIRABLEEVENT referential, with
        /// Label as the text and Code as the value, so repeated calls do not add duplicates.
        /// Situation and sex come from the shared helpers and are then sorted.
        /// </summary>
        private void FillDrps()
        {
            List<Referenciel> liststop = new List<Referenciel>();
            liststop = BLL.CommunManager.ReferencielsList("AllKey", "", "INDESIRABLEEVENT");

            DrpStopLabel.Items.Clear();
            foreach (Referenciel objsp in liststop)
            {
                DrpStopLabel.Items.Add(new ListItem(objsp.Label, objsp.Code));
            }

            Objects.Commun.Commun.FillDrpReferenciel("SITUATION", DrpSitiation);
            Objects.Commun.Commun.FillDrp("SEXE", DrpSexe, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpSitiation, true);
            Objects.Commun.Commun.SortDrp(DrpSexe, true);
        }
        #endregion

        /// <summary>
        /// Closes the browser window through client script run after the callback. Nothing is
        /// saved.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }

        /// <summary>
        /// Save runs its checks in order: validators, the stop date against the last visit, the
        /// break date against the last visit, the break and stop transitions, and only then the
        /// update, the trace and the follow-up rebuild.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (this.Page.IsValid == true)
            {
                // This check runs whenever the box is checked, including for a patient already
                // stopped. In that case the stored stop date is compared again with the last
                // visit.
                if (chkStopFlag.Checked == true)
                {
                    if (ValidateStopDate() == false)
                        return;
                }

                if (chkBrakFlag.Checked == true)
                {
                    if (ValidateBreakDate() == false)
                        return;
                }

                // Set only when the inscription date text changes. It triggers the follow-up
                // rebuild after the update.
                Boolean UpdateFlag = false;

                Patient objpatient = new Patient();
                // The patient is read again from the store instead of being kept from the load, so
                // fields this form never touches keep their stored values.
                objpatient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);


                // Snapshots taken before any edit. After the update, each one becomes either
                // "old-->new" or empty for the trace.
                string OldValue = objpatient.PatientCode;
                string OldvalueBreaFlag = objpatient.BreakFlagLabel;
                string OldvalueBreaSubject = objpatient.BreakSubject;
                string OldvalueStopFlag = objpatient.StopFlagLabel;
                string OldvalueStopDate = objpatient.StopDateLabel;
                string OldvalueStopSubject = objpatient.StopLabel;
                string OldvalueProgrammCompleted = objpatient.EndOfProgrammFlagLabel;
                string OldvalueProgrammDate = objpatient.DateEndOfProgrammLabel;

                objpatient.Name = TxtName.Text;
                objpatient.FirstName = TxtFirstName.Text;
                objpatient.BirthDate = DTPBirthDate.DateValue;
                objpatient.FamilySituationCode = DrpSitiation.SelectedValue;
                objpatient.SexCode = DrpSexe.SelectedValue;

               
                // An empty hospitalization picker is stored as the fixed literal 01/01/2040, which
                // parses the same in day-first and month-first cultures. Otherwise the picker text
                // is parsed with the current culture.
                if (String.IsNullOrEmpty(DTPHospitalizationDate.TextValue))
                {
                    objpatient.HospitalizationDate = Convert.ToDateTime("01/01/2040");
                }
                else
                {
                    objpatient.HospitalizationDate = Convert.ToDateTime(DTPHospitalizationDate.TextValue);
                }
                // Same rule as the hospitalization date: empty text becomes the 01/01/2040
                // literal, and any other text is parsed with the current culture.
                if (String.IsNullOrEmpty(DTPDeseaseDate.TextValue))
                {
                    objpatient.DeseaseDate = Convert.ToDateTime("01/01/2040");
                }

                else
                {
                    objpatient.DeseaseDate = Convert.ToDateTime(DTPDeseaseDate.TextValue);
                }
                
                objpatient.ConfidentialData = TxtConfidentInfo.Text;
                objpatient.BeginTreatementDate = Convert.ToDateTime(DTPBeginTreatementDate.TextValue);

                if (ChkSecurity.Checked)
                {
                    objpatient.SecurityFlagCode = "1";
                }

                else
                {
                    objpatient.SecurityFlagCode = "0";
                }
                // A textual comparison: the stored date goes through ToShortDateString in the
                // current culture and is matched against the picker text. For example,
                // "03/05/2021" against "03/05/2021" means unchanged, and any other string sets
                // UpdateFlag.
                if (objpatient.InscriptionDate.ToShortDateString() != DTPInscriptionDate.TextValue)
                {
                    UpdateFlag = true;
                }



                objpatient.InscriptionDate = Convert.ToDateTime(DTPInscriptionDate.TextValue);

                if (ChkSign.Checked)
                {
                    objpatient.SignFlagCode = "1";
                }

                else
                {
                    objpatient.SignFlagCode = "0";
                }



                // The stored codes, before any edit, become the previous flags for the
                // transitions. Only "0" means unset, so "1", null or any other value counts as
                // set.
                Boolean StopFlag = true;
                Boolean BreakFlag = true;
                if (objpatient.BreakFlagCode == "0")
                    BreakFlag = false;
                if (objpatient.StopFlagCode == "0")
                    StopFlag = false;
                // Cleared so that only a refusal during this save can stop the update.
                objpatient.Flag = false;
                // Break runs before stop, and both work on the same patient object. A stop refusal
                // therefore still sees the break changes already applied.
                objpatient = UpdateBreakInfo(objpatient, BreakFlag);
                objpatient = UpdateStopInfo(objpatient, StopFlag);

                // A refused stop still saves a break (or return) already written with its care team, calls and event.
                if (objpatient.Flag == true && BreakFlag == (objpatient.BreakFlagCode != "0"))
                    return;

                // The created and modified stamps both get the current time and user on every
                // save, not only when the patient is new.
                objpatient.CreatedDate = DateTime.Now;
                objpatient.CreatedBy = this.Page.User.Identity.Name;
                objpatient.ModifiedDate = DateTime.Now;
                objpatient.ModifiedBy = this.Page.User.Identity.Name;
                objpatient.LastUpdate = DateTime.Now;
                BLL.ProjectManager.PatientUpdate("Update", objpatient);

                // Each tracked field becomes "old-->new" when it differs and empty otherwise. For
                // example, a break label "A" changing to "B" gives "A-->B", and an unchanged one
                // gives "".
                if (OldValue != objpatient.PatientCode)
                    OldValue = string.Format("{0}-->{1}", OldValue, objpatient.PatientCode);
                else
                    OldValue = string.Empty;

                if (OldvalueBreaFlag != objpatient.BreakFlagLabel)
                    OldvalueBreaFlag = string.Format("{0}-->{1}", OldvalueBreaFlag, objpatient.BreakFlagLabel);
                else
                    OldvalueBreaFlag = string.Empty;

                if (OldvalueBreaSubject != objpatient.BreakSubject)
                    OldvalueBreaSubject = string.Format("{0}-->{1}", OldvalueBreaSubject, objpatient.BreakSubject);
                else
                    OldvalueBreaSubject = string.Empty;


                if (OldvalueStopFlag != objpatient.StopFlagLabel)
                    OldvalueStopFlag = string.Format("{0}-->{1}", OldvalueStopFlag, objpatient.StopFlagLabel);
                else
                    OldvalueStopFlag = string.Empty;

                if (OldvalueStopDate != objpatient.StopDateLabel)
                    OldvalueStopDate = string.Format("{0}-->{1}", OldvalueStopDate, objpatient.StopDateLabel);
                else
                    OldvalueStopDate = string.Empty;

                if (OldvalueStopSubject != objpatient.StopLabel)
                    OldvalueStopSubject = string.Format("{0}-->{1}", OldvalueStopSubject, objpatient.StopLabel);
                else
                    OldvalueStopSubject = string.Empty;

                
                if (OldvalueProgrammCompleted != objpatient.EndOfProgrammFlagLabel)
                    OldvalueProgrammCompleted = string.Format("{0}-->{1}", OldvalueProgrammCompleted, objpatient.EndOfProgrammFlagLabel);
                else
                    OldvalueProgrammCompleted = string.Empty;

                if (OldvalueProgrammDate != objpatient.DateEndOfProgrammLabel)
                    OldvalueProgrammDate = string.Format("{0}-->{1}", OldvalueProgrammDate, objpatient.DateEndOfProgrammLabel);
                else
                    OldvalueProgrammDate = string.Empty;

                // Eight "caption:value" pairs built from resource captions and the reduced values,
                // joined by ", ". Unchanged fields keep their caption with an empty value.
                string value = string.Format("{0}:{1}, {2}:{3}, {4}:{5}, {6}:{7}, {8}:{9}, {10}:{11}, {12}:{13}, {14}:{15}", Resources.Projects.LblPatient, OldValue, Resources.Projects.LblBreak, OldvalueBreaFlag, Resources.Projects.LblBreakSubject, OldvalueBreaSubject, Resources.Projects.LblStopFlag, OldvalueStopFlag, Resources.Projects.LblStopDate, OldvalueStopDate, Resources.Projects.LblStopSubject, OldvalueStopSubject, Resources.Projects.LblCompletedProgramm, OldvalueProgrammCompleted, Resources.Projects.LblBreakDate, OldvalueProgrammDate);
                // Writes the trace for this project and patient with the fixed codes "3" and "2".
                Objects.Commun.Commun.CreateTrace("3", "2", value, objpatient.ProjectCode, objpatient.PatientCode, "", "");


                // Runs after PatientUpdate, so the follow-up rebuild for this patient comes after
                // the new inscription date has been stored.
                if (UpdateFlag == true)
                {
                    BLL.ProjectManager.FollowUpsManagment("AllActionForOnePateint", objpatient.ProjectCode, "", objpatient.PatientCode);
                }

                // Reloads the opener window by assigning its location to itself. This window stays
                // open.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
            }
        }

        /// <summary>
        /// Fetches the last visit with status "00" and accepts a valid stop date only if it is not
        /// earlier than that visit. For example, a visit on 10/03 with a stop on 05/03 is refused,
        /// while a stop on 10/03 is accepted. Non-date text gets the invalid-date alert, and false
        /// makes Save return.
        /// </summary>
        private Boolean ValidateStopDate()
        {
            FollowUp objFollowUp = BLL.ProjectManager.FollowUpGet("LastVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);
            if (Objects.Commun.Commun.IsDate(DTPStopDate.TextValue))
            {
                if (Convert.ToDateTime(DTPStopDate.TextValue) < objFollowUp.FollowupDate)
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgStopDateMustBeInferieurToDernierFupDate.Replace("#1", DTPStopDate.TextValue).Replace("#2", objFollowUp.FollowupDate.ToShortDateString()));
                    return false;
                }

                else
                    return true;

            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPStopDate.TextValue));
                return false;
            }
          
        }

        /// <summary>
        /// The same check as ValidateStopDate, applied to the break date and using the break
        /// message. The last visit is fetched again here, separately from the stop check.
        /// </summary>
        private Boolean ValidateBreakDate()
        {
            FollowUp objFollowUp = BLL.ProjectManager.FollowUpGet("LastVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);
            if (Objects.Commun.Commun.IsDate(DTPBreakDate.TextValue))
            {
                if (Convert.ToDateTime(DTPBreakDate.TextValue) < objFollowUp.FollowupDate)
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgBreakDateMustBeInferieurToDernierFupDate.Replace("#1", DTPBreakDate.TextValue).Replace("#2", objFollowUp.FollowupDate.ToShortDateString()));
                    return false;
                }

                else
                    return true;

            }
            else
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPBreakDate.TextValue));
                return false;
            }
          
        }
        /// <summary>
        /// Acts only when the checkbox differs from the stored flag. For example, stored "0" with
        /// the box checked starts a break, stored "1" with the box cleared records a return, and
        /// matching values return the patient untouched. A refusal sets Flag and returns at once. A
        /// non-date gives no alert of its own here.
        /// </summary>
        private Patient UpdateBreakInfo(Patient objpatient, Boolean oldBrakFlag)
        {
            if (oldBrakFlag == chkBrakFlag.Checked)
                return objpatient;

            if (chkBrakFlag.Checked == true)
            {

                if (Objects.Commun.Commun.IsDate(DTPBreakDate.TextValue) == false)
                {
                    objpatient.Flag = true;
                    return objpatient;

                }

                //Pas de break avant l'inscription
                if (objpatient.InscriptionDate > Convert.ToDateTime(DTPBreakDate.TextValue))
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgBreakDateMustBeLaterToInscriptionDate.Replace("#1", objpatient.InscriptionDate.ToShortDateString()));
                    objpatient.Flag = true;
                    return objpatient;
                }


                #region "FLAG_BREAK"

                // Marks the break and sets the status to SUSPENDED. The subject and date come
                // straight from the form, after the inscription-date check.
                objpatient.BreakFlagCode = "1";
                objpatient.StatusCode = "SUSPENDED";
                objpatient.BreakSubject = TxtBreakLabel.Text;
                objpatient.BreakDate = Convert.ToDateTime(DTPBreakDate.TextValue);

                // The active care-team row is looked up as of now. The side effects run only when
                // it has a DoctorKey: the row is deactivated, follow-ups with status "00" are
                // deleted, and a batch treatment is queued with "05" for proportioning types "3"
                // or "1" and "02" otherwise.
                PatientResponsibilitie objpatres = BLL.ProjectManager.PatientResponsibilitieGet("Active", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);

                if (string.IsNullOrEmpty(objpatres.DoctorKey) == false)
                {
                    objpatres.ActivityFlagCode = "0";
                    objpatres.CreatedDate = DateTime.Now;
                    objpatres.CreatedBy = this.Page.User.Identity.Name;
                    objpatres.ModifiedDate = DateTime.Now;
                    objpatres.ModifiedBy = this.Page.User.Identity.Name;
                    objpatres.LastUpdate = DateTime.Now;
                    BLL.ProjectManager.PatientResponsibilitieUpdate("Update", objpatres);

                    BLL.ProjectManager.FollowUpDelete("AllActionForPatientCode", ProjectCode, "", PatientCode, "00");

                    Project objproject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                    if (objproject.ProportioningTypeCode == "3" || objproject.ProportioningTypeCode == "1")
                    {
                        BLL.ProjectManager.BatchTreatment("05", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatres.DoctorKey, this.Page.User.Identity.Name);
                    }
                    else
                    {
                        BLL.ProjectManager.BatchTreatment("02", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatres.DoctorKey, this.Page.User.Identity.Name);
                    }
                }

                // The break event is recorded with the subject and the break date whether or not a
                // doctor was found.
                BLL.ProjectManager.EventsInsertAuto("PATIENT", objpatient.ProjectCode, "4", "", "", "5", objpatient.PatientCode, ProjectCode + "|" + objpatient.PatientCode, TxtBreakLabel.Text, this.Page.User.Identity.Name, DTPBreakDate.DateValue);

                #endregion
            }
            else
            {

                // Return branch: the stored break was set and the box is now cleared. It needs a
                // valid return date that is not before the inscription date.
                if (Objects.Commun.Commun.IsDate(DTPReturnDate.TextValue) == false)
                {
                    objpatient.Flag = true;
                    return objpatient;

                }

                //Pas de retour avant l'inscription
                if (objpatient.InscriptionDate > Convert.ToDateTime(DTPReturnDate.TextValue))
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgReturnDateMustBeLaterToInscriptionDate.Replace("#1", objpatient.InscriptionDate.ToShortDateString()));
                    objpatient.Flag = true;
                    return objpatient;
                }


                #region "FLAG_RETURN"
                // Clears the break, stores the return date and reopens the patient with status
                // OPENED.
                objpatient.BreakFlagCode = "0";
                objpatient.ReturnDate = DTPReturnDate.DateValue;
                objpatient.StatusCode = "OPENED";


                PatientResponsibilitie objpatres = new PatientResponsibilitie();
                // Here the care-team lookup uses "LastResponsibles" instead of "Active", so the
                // latest row can be reactivated after the break.
                objpatres = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);

                if (string.IsNullOrEmpty(objpatres.DoctorKey) == false)
                {
                    objpatres.ActivityFlagCode = "1";
                    objpatres.CreatedDate = DateTime.Now;
                    objpatres.CreatedBy = this.Page.User.Identity.Name;
                    objpatres.ModifiedDate = DateTime.Now;
                    objpatres.ModifiedBy = this.Page.User.Identity.Name;
                    objpatres.LastUpdate = DateTime.Now;
                    BLL.ProjectManager.PatientResponsibilitieUpdate("Update", objpatres);


                 

                    // Follow-ups are rebuilt for the reactivated patient before the batch
                    // treatment is queued, using the same "05" or "02" choice as the break branch.
                    BLL.ProjectManager.FollowUpsManagment("AllActionForOnePatient", ProjectCode, "", PatientCode);


                    Project objproject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                    if (objproject.ProportioningTypeCode == "3" || objproject.ProportioningTypeCode == "1")
                    {
                        BLL.ProjectManager.BatchTreatment("05", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatres.DoctorKey, this.Page.User.Identity.Name);
                    }
                    else
                    {
                        BLL.ProjectManager.BatchTreatment("02", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatres.DoctorKey, this.Page.User.Identity.Name);
                    }

                    // Lists the patient's follow-ups with status "00". Each one dated before the
                    // return date is set to "02", stamped with the current user and time, and
                    // given an event keyed project|patient|form. For example, with a return on
                    // 15/04, a follow-up on 10/04 is updated and one on 20/04 is left alone.
                    DataTable objdt = new DataTable();
                    objdt = BLL.ProjectManager.FollowUpList("FollowuPatient", 0, ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", PatientCode, "", "", "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "00", "", "", "", "", "", 0, "", "", Profile.Culture);
                    foreach (DataRow dr in objdt.Rows)
                    {
                        if (Convert.ToDateTime(dr["FollowupDate"].ToString()) < objpatient.ReturnDate)
                        {
                            dr["CreatedBy"] = this.Page.User.Identity.Name;
                            dr["ModifiedBy"] = this.Page.User.Identity.Name;
                            dr["CreatedDate"] = DateTime.Now;
                            dr["ModifiedDate"] = DateTime.Now;
                            dr["LastUpdate"] = DateTime.Now;
                            dr["FollowupStatusCode"] = "02";
                            BLL.ProjectManager.FollowUpUpdateRow("Status", dr);

                            BLL.ProjectManager.EventsInsertAuto("PATIENT", dr["ProjectCode"].ToString(), "9", "", "", "5", dr["PatientCode"].ToString(), dr["ProjectCode"].ToString() + "|" + dr["PatientCode"].ToString() + "|" + dr["FormCode"].ToString(), TxtBreakLabel.Text, this.Page.User.Identity.Name, Convert.ToDateTime(dr["followupDate"].ToString()));
                        }

                    }

                    // The patient is made active again only when a responsible doctor was found.
                    // The return event below is written in either case.
                    objpatient.ActivityFlagCode = "1";
                }

                BLL.ProjectManager.EventsInsertAuto("PATIENT", objpatient.ProjectCode, "6", "", "", "5", objpatient.PatientCode, ProjectCode + "|" + objpatient.PatientCode, "", this.Page.User.Identity.Name, DTPReturnDate.DateValue);

                #endregion
            }
            return objpatient;
        }
        /// <summary>
        /// Acts only on a change from unset to set. Clearing a stored stop changes nothing on the
        /// patient, apart from the EnableInfoStop refresh at the end.
        /// </summary>
        private Patient UpdateStopInfo(Patient objpatient, Boolean oldStopFlag)
        {
            if (oldStopFlag == chkStopFlag.Checked)
                return objpatient;

            if (chkStopFlag.Checked == true)
            {

                if (Objects.Commun.Commun.IsDate(DTPStopDate.TextValue) == false)
                {
                    objpatient.Flag = true;
                    return objpatient;

                }

                //Pas de stop avant l'inscription
                if (objpatient.InscriptionDate > Convert.ToDateTime(DTPStopDate.TextValue))
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgStopDateMustBeLaterToInscriptionDate.Replace("#1", objpatient.InscriptionDate.ToShortDateString()));
                    objpatient.Flag = true;
                    return objpatient;
                }


                PatientResponsibilitie objpatres = new PatientResponsibilitie();
                // A stop requires a responsible doctor from "LastResponsibles". Without one, the
                // stop is refused with an alert, the box is cleared, the fields are hidden and
                // Flag is set.
                objpatres = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, PatientCode, DateTime.Now, Profile.Culture);

                if (string.IsNullOrEmpty(objpatres.DoctorKey) == false)
                {
                    objpatient.StopFlagCode = "1";
                    objpatient.ActivityFlagCode = "0";
                    // The selected label text, not its code, is stored as StopCode. FillEdit maps
                    // it back to a code with a lookup by label.
                    objpatient.StopCode = DrpStopLabel.SelectedItem.Text;
                    objpatient.StopDate = Convert.ToDateTime(DTPStopDate.TextValue);
                    objpatient.StatusCode = "STOPED";

                    objpatres.ActivityFlagCode = "0";
                    objpatres.CreatedDate = DateTime.Now;
                    objpatres.CreatedBy = this.Page.User.Identity.Name;
                    objpatres.ModifiedDate = DateTime.Now;
                    objpatres.ModifiedBy = this.Page.User.Identity.Name;
                    objpatres.LastUpdate = DateTime.Now;
                    BLL.ProjectManager.PatientResponsibilitieUpdate("Update", objpatres);

                    // As with a break, the stop deactivates the care-team row, deletes follow-ups
                    // with status "00" and queues a batch treatment with "05" or "02" depending on
                    // the project's proportioning type.
                    BLL.ProjectManager.FollowUpDelete("AllActionForPatientCode", ProjectCode, "", PatientCode, "00");

                    Project objproject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                    if (objproject.ProportioningTypeCode == "3" || objproject.ProportioningTypeCode == "1")
                    {
                        BLL.ProjectManager.BatchTreatment("05", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatres.DoctorKey, this.Page.User.Identity.Name);
                    }
                    else
                    {
                        BLL.ProjectManager.BatchTreatment("02", objpatient.ProjectCode, objpatient.PatientCode, "", DateTime.Now, objpatres.DoctorKey, this.Page.User.Identity.Name);
                    }

                    // The stop event takes its project and patient codes from the care-team row
                    // and its text from the selected stop label.
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", objpatres.ProjectCode, "5", "", "", "5", objpatres.PatientCode, ProjectCode + "|" + objpatres.PatientCode, DrpStopLabel.SelectedItem.Text, this.Page.User.Identity.Name, DTPStopDate.DateValue);
                    // When the selected stop code is linked to an event sheet, a popup opens the
                    // event sheet page. The project, patient and stop label are URL-encoded, and
                    // the page is reached under the site path kept in session.
                    if (Objects.Commun.Commun.IsLinkedToFEI(DrpStopLabel.SelectedValue))
                    {
                        Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode) + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode) + "&EventCode=" + HttpUtility.UrlEncode(DrpStopLabel.SelectedItem.Text) + "&Mode=New02\",'PatientNew','left=100,top=100,width=710,height=550,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));

                    }
                }
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.MsgDeniedStopedPatient);
                    objpatient.Flag = true;
                    chkStopFlag.Checked = false;
                    FillInfoStop();
                }
            }

            // Runs on every path that gets this far, locking or unlocking the fields according to
            // the final checkbox state.
            EnableInfoStop();

            return objpatient;
        }

        /// <summary>
        /// Returns false at the first unparseable date, without a message. After that, all four
        /// dates must be on or after the project launch date, and the inscription and
        /// treatment-start dates must not be earlier than the disease or hospitalization dates.
        /// Each failed rule shows its alert and returns false.
        /// </summary>
        private Boolean IsValidateDate()
        {
            if (Objects.Commun.Commun.IsDate(DTPBeginTreatementDate.TextValue) == false)
            {
                return false;

            }
            if (Objects.Commun.Commun.IsDate(DTPDeseaseDate.TextValue) == false)
            {
                return false;

            }
            if (Objects.Commun.Commun.IsDate(DTPHospitalizationDate.TextValue) == false)
            {
                return false;

            }
            if (Objects.Commun.Commun.IsDate(DTPInscriptionDate.TextValue) == false)
            {
                return false;

            }


            Project objproject = new Project();
            objproject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

            if (objproject.LaunchDate > Convert.ToDateTime(DTPBeginTreatementDate.TextValue) || objproject.LaunchDate > Convert.ToDateTime(DTPDeseaseDate.TextValue) || objproject.LaunchDate > Convert.ToDateTime(DTPHospitalizationDate.TextValue) || objproject.LaunchDate > Convert.ToDateTime(DTPInscriptionDate.TextValue))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgAlertDatesMustBeSupLaunchDate.Replace("#date", objproject.LaunchDate.ToShortDateString()));
                return false;
            }
            if (Convert.ToDateTime(DTPInscriptionDate.TextValue) < Convert.ToDateTime(DTPDeseaseDate.TextValue))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgAlertDateInscritMustBeSupDeseaseDate);
                return false;
            }
            if (Convert.ToDateTime(DTPInscriptionDate.TextValue) < Convert.ToDateTime(DTPHospitalizationDate.TextValue))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgAlertDateInscritMustBeSupHospDate);
                return false;
            }
            if (Convert.ToDateTime(DTPBeginTreatementDate.TextValue) < Convert.ToDateTime(DTPDeseaseDate.TextValue))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgAlertDateBeginTreatMustBeSupDeseaseDate);
                return false;
            }
            if (Convert.ToDateTime(DTPBeginTreatementDate.TextValue) < Convert.ToDateTime(DTPHospitalizationDate.TextValue))
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgAlertDateBeginTreatMustBeSupHospDate);
                return false;
            }
            return true;
        }
        /// <summary>
        /// Only shows or hides the stop fields and resets the stop date to now. The actual stop is
        /// applied only on save.
        /// </summary>
        protected void chkStopFlag_CheckedChanged(object sender, EventArgs e)
        {
            FillInfoStop();
        }



        /// <summary>
        /// Clearing the box shows the return date preset to today, and checking it hides the return
        /// date. FillInfoBrak then shows or hides the break fields and resets the break date.
        /// </summary>
        protected void chkBrakFlag_CheckedChanged(object sender, EventArgs e)
        {


            if (chkBrakFlag.Checked == false)
            {
                LblReturnDate.Visible = true;
                DTPReturnDate.Visible = true;
                DTPReturnDate.DateValue = DateTime.Now;
            }
            else
            {
                LblReturnDate.Visible = false;
                DTPReturnDate.Visible = false;
            }
            FillInfoBrak();
        }

        /// <summary>
        /// Checks the stop box and shows its fields, with the date reset to now.
        /// </summary>
        private void FillCanStop()
        {
            chkStopFlag.Checked = true;
            FillInfoStop();
        }

        /// <summary>
        /// Checks the break box and shows its fields, with the date reset to now.
        /// </summary>
        private void FillCanBrak()
        {
            chkBrakFlag.Checked = true;
            FillInfoBrak();
        }

        /// <summary>
        /// Affiche ou masque les informations du STOP
        /// </summary>
        private void FillInfoStop()
        {
            // Every call overwrites the stop date with now, so any stored date has to be assigned
            // after this call.
            DTPStopDate.DateValue = DateTime.Now;

            LblStopDate.Visible = chkStopFlag.Checked;
            LblStopLabel.Visible = chkStopFlag.Checked;
            DrpStopLabel.Visible = chkStopFlag.Checked;
            DTPStopDate.Visible = chkStopFlag.Checked;
        }

        /// <summary>
        /// Affiche ou masque les informations du BREAK
        /// </summary>
        private void FillInfoBrak()
        {
            // Every call overwrites the break date with now. FillEdit assigns the stored break
            // date afterwards for that reason.
            DTPBreakDate.DateValue = DateTime.Now;

            LblBreakDate.Visible = chkBrakFlag.Checked;
            LblBreakLabel.Visible = chkBrakFlag.Checked;
            TxtBreakLabel.Visible = chkBrakFlag.Checked;
            DTPBreakDate.Visible = chkBrakFlag.Checked;
        }

        /// <summary>
        /// Once the stop box is checked, every stop and break input is disabled, the two checkboxes
        /// included, so a stopped patient cannot be changed from this control. Setting
        /// UpdateAfterCallBack makes Anthem re-render these controls in the callback response.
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

            chkStopFlag.UpdateAfterCallBack = true;
            LblStopDate.UpdateAfterCallBack = true;
            LblStopLabel.UpdateAfterCallBack = true;
            DrpStopLabel.UpdateAfterCallBack = true;

            chkBrakFlag.UpdateAfterCallBack = true;
            LblBreakDate.UpdateAfterCallBack = true;
            LblBreakLabel.UpdateAfterCallBack = true;
            TxtBreakLabel.UpdateAfterCallBack = true;

        }

    }
}
