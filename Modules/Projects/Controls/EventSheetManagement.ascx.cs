/*
 * Drives a popup form that records an event report sheet for one patient in a project, saves it as
 * a draft, validates it, and mails a PDF of it. Page_Load copies query-string parameters into
 * session-backed properties and fills the drop-downs and check lists. It then either loads an
 * existing report (EditSheet) or prepares a blank one (InitSheet). Saving writes the EventReport
 * row and its EVOLUTION and GRAVITE detail rows with status "00". Validating rewrites them with
 * status "01", applies patient-level side effects for STOP sheets, and calls SendMail, which
 * builds report data in the session, exports it through Crystal Reports and mails the file. The
 * Mode string drives most branches: "Edit" or "New" selects the loading behaviour, and "01" or
 * "02" selects whether the patient and event are chosen here or fixed by the caller.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using Objects.Projects;
using BLL;
using Objects.Commun;
using Resources;
using Objects.Users;
using Privetec.Web.Controls;
using System.Drawing;
using Objects;

namespace Modules.Projects.Controls
{
    using Messages = Resources.Messages;
    
    public partial class Modules_Projects_Controls_EventSheetManagement : System.Web.UI.UserControl
    {
        
        #region Properties
        /// <summary>
        /// Each string property in this region keeps its value in the session under its own "M_"
        /// key and returns an empty string when nothing is stored. Values set on the first load
        /// therefore persist across the postbacks and Anthem callbacks that follow. Setting one to
        /// null stores null, which reads back as "".
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["M_FormCode"] != null)
                {
                    return Session["M_FormCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_FormCode"] = value;
            }
        }

        public string QuestionCode
        {
            get
            {
                if (Session["M_QuestionCode"] != null)
                {
                    return Session["M_QuestionCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_QuestionCode"] = value;
            }
        }

        public string DefaultValue
        {
            get
            {
                if (Session["M_DefaultValue"] != null)
                {
                    return Session["M_DefaultValue"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_DefaultValue"] = value;
            }
        }

        public string ChoiceCode
        {
            get
            {
                if (Session["M_ChoiceCode"] != null)
                {
                    return Session["M_ChoiceCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_ChoiceCode"] = value;
            }
        }

        /// <summary>
        /// Unlike the string properties, this getter never returns null: when the session holds
        /// nothing it creates a ReportDocument, stores it, and returns that same instance.
        /// </summary>
        public ReportDocument Etat
        {
            get
            {
                if (Session["FEI_Etat"] != null)
                {
                    return (ReportDocument)Session["FEI_Etat"];
                }
                Session["FEI_Etat"] = new ReportDocument();
                return (ReportDocument)Session["FEI_Etat"];
            }
            set
            {
                Session["FEI_Etat"] = value;
            }
        }
        public string ProjectCode
        {
            get
            {
                if (Session["M_ProjectCode"] != null)
                {
                    return Session["M_ProjectCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_ProjectCode"] = value;
            }
        }

        public string PatientCode
        {
            get
            {
                if (Session["M_PatientCode"] != null)
                {
                    return Session["M_PatientCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_PatientCode"] = value;
            }
        }

        public string ReportCode
        {
            get
            {
                if (Session["M_ReportCode"] != null)
                {
                    return Session["M_ReportCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_ReportCode"] = value;
            }
        }

        public string DoctorCode
        {

            get
            {
                if (Session["M_DoctorCode"] != null)
                {
                    return Session["M_DoctorCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_DoctorCode"] = value;
            }
        }

        public string EventCode
        {
            get
            {
                if (Session["M_EventCode"] != null)
                {
                    return Session["M_EventCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_EventCode"] = value;
            }
        }

        public string NatureFiche
        {
            get
            {
                if (Session["M_NatureFiche"] != null)
                {
                    return Session["M_NatureFiche"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_NatureFiche"] = value;
            }
        }

        public string FicheTypeCode
        {
            get
            {
                if (Session["M_FicheTypeCode"] != null)
                {
                    return Session["M_FicheTypeCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_FicheTypeCode"] = value;
            }
        }

        /// <summary>
        /// Checked only with Contains, so one value carries two flags. For example, "Edit02"
        /// matches both the "Edit" branches and the "02" branches throughout the control, and an
        /// empty Mode matches none of them.
        /// </summary>
        public string Mode
        {
            get
            {
                if (Session["M_Mode"] != null)
                {
                    return Session["M_Mode"].ToString();
                }
                return "";
            }
            set
            {
                Session["M_Mode"] = value;
            }
        }

        #endregion Properties

        #region Private Methods

        /// <summary>
        /// Registers hover behaviour on the three image buttons through AddSurvol; Page_Load calls
        /// it on every request, not only on the first load.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Fills tooltips, label captions and the treatment grid's first column header from the
        /// culture-specific resources; Page_Load calls it only on the first load.
        /// </summary>
        private void InitializationGlobalisation()
        {
            this.ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            this.ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
            this.LblFicheType.Text = Resources.Projects.LblFicheType + ": ";
            this.LblProject.Text = Resources.Projects.LblProjet + ": ";
            this.LblPatient.Text = Resources.Projects.LblPatient + ": ";
            this.LblEvent.Text = Resources.Projects.LblIndesirableEvent + ": ";
            this.LblCallDate.Text = Resources.Projects.LblCallDate + ": ";
            this.LblComment.Text = Resources.Projects.LblDescreptionIndesirableEvent + ": ";
            this.LblBeginEventDate.Text = Resources.Projects.LblIndesirableEventBeginDate + ": ";
            this.LblEndEventDate.Text = Resources.Projects.LblIndesirableEventEndDate + ": ";
            this.ChkFlqgGravite.Text = Resources.Projects.LblGravite + ": ";
            this.LblEvolution.Text = Resources.Projects.LblEvolution + ": ";
            this.LblIncrimineProduct.Text = Resources.Projects.LblINCRIMINEPRODUIT + ": ";
            this.LblProductBeginEventDate.Text = Resources.Projects.LblProductBeginDate + ": ";
            this.LblProductEndEventDate.Text = Resources.Projects.LblProductEndDate + ": ";
            this.GVTreatment.Columns[0].HeaderText = Resources.Projects.LblAssocieteTraitement;
            this.LblMaladie.Text = Resources.Projects.LblAssocieteMaladies + ": ";
            this.LblDoctor.Text = Resources.Projects.LblDoctor + ": ";
        }

        #endregion Private Methods

        #region Events



        protected void Page_Load(object sender, System.EventArgs e)
        {
            AddSabierToControls();
            // Reset on every request so the required-field hint is shown in white, whatever an
            // earlier request set.
            this.LblDetail.Text = Resources.Messages.MsgRequiredField;
            this.LblDetail.ForeColor = System.Drawing.Color.White;
            if (!Page.IsPostBack)
            {
                // Client-side cap: the keypress handler refuses further keys once the comment
                // holds 250 characters. Pasted text does not raise keypress, so it is not limited
                // by this handler.
                this.TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                InitializationGlobalisation();
                // Each parameter is copied into its session property only when it is present in
                // the query string, so an absent one keeps whatever value the session already held
                // from an earlier sheet.
                if (Request.QueryString["Mode"] != null)
                {
                    Mode = Request.QueryString["Mode"].ToString();
                }
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                if (Request.QueryString["PatientCode"] != null)
                {
                    PatientCode = Request.QueryString["PatientCode"].ToString();
                }
                if (Request.QueryString["ReportCode"] != null)
                {
                    ReportCode = Request.QueryString["ReportCode"].ToString();
                }
                if (Request.QueryString["EventCode"] != null)
                {
                    EventCode = Request.QueryString["EventCode"].ToString();
                }
                if (Request.QueryString["FEITYPE"] != null)
                {
                    FicheTypeCode = Request.QueryString["FEITYPE"].ToString();
                }
                if (Request.QueryString["Nature"] != null)
                {
                    NatureFiche = Request.QueryString["Nature"].ToString();
                }
                if (Request.QueryString["QuestionCode"] != null)
                {

                    QuestionCode = Request.QueryString["QuestionCode"].ToString();
                }
                if (Request.QueryString["ChoiceCode"] != null)
                {
                    ChoiceCode = Request.QueryString["ChoiceCode"].ToString();
                }
                if (Request.QueryString["DefaultValue"] != null)
                {
                    DefaultValue = Request.QueryString["DefaultValue"].ToString();
                }
                if (Request.QueryString["FormCode"] != null)
                {
                    FormCode = Request.QueryString["FormCode"].ToString();
                }
                // The project code comes from the query string and the label renders its text as
                // markup, hence the HTML encoding.
                this.LblDataProject.Text = HttpUtility.HtmlEncode(ProjectCode);
                // Order matters here. FillDrpFicheType must run first because FillDrpEvent reads
                // DrpFicheType.SelectedValue. FillDrps and FillChks must run before EditSheet,
                // which reads DrpPatient.SelectedValue and ticks items in ChkEvolution, ChkGravite
                // and RbtEffect that exist only once those lists are filled.
                FillDrpFicheType();
                FillDrps();
                FillChks();
                // In Edit mode the result of EditSheet is ignored. In New mode EditSheet is tried
                // first and InitSheet runs only when no existing report was found, so opening
                // "New" for a patient who already has a draft loads that draft instead.
                if (Mode.Contains("Edit"))
                {
                    EditSheet();
                }
                else if (Mode.Contains("New") && !EditSheet())
                {
                    InitSheet();
                }
                // Runs after the sheet is loaded so that it uses the patient selected by EditSheet
                // or by FillDrps.
                FillDetailPatient();
                // The session must hold "Numtraitement" here. When it equals EVENTFICHETREAT, a
                // script that reloads the opener window is written straight into the response.
                if (Session["Numtraitement"].ToString() == Objects.Commun.Commun.EVENTFICHETREAT)
                {
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
                this.TxtComment.Focus();
                // Theme and culture from the profile are applied to each of the five date pickers.
                Objects.Commun.Commun.ApplySkinToCalendar(DTPBeginEventDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPCallDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPEndEventDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPProductBeginEventDate, Profile.Theme, Profile.Culture);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPProductEndEventDate, Profile.Theme, Profile.Culture);
            }
        }

        /// <summary>
        /// Prepares an empty sheet. For a "New" opening with "02", the call date is taken from the
        /// follow-up found by FormCode; otherwise today's date is used. The Validate button stays
        /// hidden, so a new sheet must be saved before it can be validated.
        /// </summary>
        private void InitSheet()
        {
            if (Mode.Contains("New") && Mode.Contains("02"))
            {
                FollowUp followUp = new FollowUp();
                // This lookup replaces the FollowUp created on the previous line; its
                // InitialFollowupDate becomes the call date.
                followUp = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);
                this.DTPCallDate.DateValue = followUp.InitialFollowupDate;
            }
            else
            {
                this.DTPCallDate.DateValue = DateTime.Now;
            }
            this.ImgBtnValidate.Visible = false;
            this.ImgBtnSave.Visible = true;
            this.PnlSheet.Enabled = true;
        }

        /// <summary>
        /// Looks up the report for the current project, selected patient, fiche type and EventCode,
        /// fills the form from it, and returns true. When no report is found (empty PatientCode),
        /// it returns false without touching the form. The lookup key depends on the type: EFFECT
        /// sheets use "FicheTypeEventCode" and all others use "PatientCode"; the date passed is
        /// simply now.
        /// </summary>
        private bool EditSheet()
        {
            var _EventReport = new EventReport();
            if (FicheTypeCode == "EFFECT")
            {
                _EventReport = BLL.ProjectManager.EventReportGet("FicheTypeEventCode", ProjectCode, DrpPatient.SelectedValue, DrpFicheType.SelectedValue, EventCode, DateTime.Now, Profile.Culture);
            }
            else
            {
                _EventReport = BLL.ProjectManager.EventReportGet("PatientCode", ProjectCode, DrpPatient.SelectedValue, DrpFicheType.SelectedValue, EventCode, DateTime.Now, Profile.Culture);
            }
            // An empty PatientCode on the returned object is the "not found" signal used here and
            // by the other patient lookups in this control.
            if (string.IsNullOrEmpty(_EventReport.PatientCode))
            {
                return false;
            }
            // Status "00" is the draft state written by ImgBtnSave_Click. An Edit opening of a
            // draft can both save and validate. A New opening that found a draft switches Mode to
            // Edit in the session and can only save. Any other status, such as "01" after
            // ValidateFiche, makes the whole panel read-only with both buttons hidden.
            if (_EventReport.StatusCode == "00" && Mode.Contains("Edit"))
            {
                this.ImgBtnValidate.Visible = true;
                this.PnlSheet.Enabled = true;
                this.ImgBtnSave.Visible = true;
            }
            else if (_EventReport.StatusCode == "00" && Mode.Contains("New"))
            {
                // Example: "New01" becomes "Edit01", so later Contains("Edit") checks treat this
                // sheet as an existing one.
                Mode = Mode.Replace("New", "Edit");
                this.PnlSheet.Enabled = true;
                this.ImgBtnValidate.Visible = false;
                this.ImgBtnSave.Visible = true;
            }
            else
            {
                this.PnlSheet.Enabled = false;
                this.ImgBtnValidate.Visible = false;
                this.ImgBtnSave.Visible = false;
            }
            this.DrpPatient.SelectedValue = _EventReport.PatientCode;
            this.DTPCallDate.DateValue = _EventReport.CallDate;
            // The event and fiche-type lists are cut down to the single stored value, so a loaded
            // sheet cannot change them. The fiche-type item shows its FEITYPE label but keeps the
            // code as its value.
            this.DrpEvent.Items.Clear();
            this.DrpEvent.Items.Add(new ListItem(EventCode, EventCode));
            this.DrpEvent.SelectedValue = (EventCode);
            this.DrpFicheType.Items.Clear();
            this.DrpFicheType.Items.Add(new ListItem(CommunManager.ReferencesGetLabel("KeyCode", FicheTypeCode, "FEITYPE", Profile.Culture), FicheTypeCode));
            this.DrpFicheType.SelectedValue = FicheTypeCode;
            this.TxtComment.Text = _EventReport.Description;
            this.DTPBeginEventDate.DateValue = _EventReport.EventBeginDate;
            // The end date is copied only when the report carries a label for it; otherwise the
            // end-date picker keeps its current value.
            if (!string.IsNullOrEmpty(_EventReport.EventEndDateLabel))
            {
                this.DTPEndEventDate.DateValue = _EventReport.EventEndDate;
            }
            this.DrpIncrimineProduct.SelectedValue = _EventReport.ProductCode;
            this.DTPProductBeginEventDate.DateValue = _EventReport.ProductBeginDate;
            this.DTPProductEndEventDate.DateValue = _EventReport.ProductEndDate;
            // GraviteFlagCode "1" ticks the flag and enables the gravity list; any other value
            // unticks the flag and disables the list, matching what ChkFlqgGravite_CheckedChanged
            // does.
            if (_EventReport.GraviteFlagCode == "1")
            {
                this.ChkFlqgGravite.Checked = true;
                this.ChkGravite.Enabled = true;
            }
            else
            {
                this.ChkFlqgGravite.Checked = false;
                this.ChkGravite.Enabled = false;
            }
            // The radio button is selected only when the stored code is one of its items ("24" or
            // "25" from FillChks); otherwise no radio button is selected.
            if (RbtEffect.Items.FindByValue(_EventReport.RelatedEffectCode) != null)
            {
                this.RbtEffect.SelectedValue = _EventReport.RelatedEffectCode;
            }
            // Detail rows tick the matching EVOLUTION and GRAVITE check boxes by FieldCode; rows
            // with any other keyword are ignored.
            List<EventReportsDetail> _EventReportsDetailList = new List<EventReportsDetail>();
            _EventReportsDetailList = BLL.ProjectManager.EventReportsDetailList("ReportCode", _EventReport.ProjectCode, _EventReport.ReportCode, "", "", Profile.Culture);
            foreach (EventReportsDetail _EventReportsDetail in _EventReportsDetailList)
            {
                if (_EventReportsDetail.KeyWord == "EVOLUTION")
                {
                    ChkEvolution.Items.FindByValue(_EventReportsDetail.FieldCode).Selected = true;
                }
                else if (_EventReportsDetail.KeyWord == "GRAVITE")
                {
                    ChkGravite.Items.FindByValue(_EventReportsDetail.FieldCode).Selected = true;
                }
            }
            return true;
        }

        /// <summary>
        /// Refreshes the patient panel for DrpPatient's selection: the doctor label and DoctorCode
        /// from the latest responsibility, a themed HTML summary of the patient, and the product
        /// begin date. It then refills the disease list and the treatment grid.
        /// </summary>
        private void FillDetailPatient()
        {
            var _User = new User();
            _User = BLL.UserManager.UsersGet("Username", Page.User.Identity.Name, Profile.Culture);
            var _PatientResponsibilitie = new PatientResponsibilitie();
            // When a responsibility is found, its DoctorKey is kept in the session-backed
            // DoctorCode, which ImgBtnSave_Click writes into the report. When none is found, both
            // DoctorCode and the doctor label keep their previous values.
            _PatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, this.DrpPatient.SelectedValue, DateTime.Now, Profile.Culture);
            if (!string.IsNullOrEmpty(_PatientResponsibilitie.PatientCode))
            {
                var _Intervening = new Intervening();
                _Intervening = BLL.CommunManager.InterveningGet("Code", _PatientResponsibilitie.DoctorKey, Profile.Culture);
                // The doctor label joins full name, speciality and phone with single spaces.
                LblDataDoctor.Text = _Intervening.FullName + " " + _Intervening.SpecialityLabel + " " + _Intervening.Phone;
                DoctorCode = _PatientResponsibilitie.DoctorKey;
            }
            var _Patient = new Patient();
            _Patient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, DrpPatient.SelectedValue, Profile.Culture);
            LblPatientInfo.Text = "";
            string _Color = "";
            // Unknown themes fall back to the same colour as BLUE.
            switch (Profile.Theme)
            {
                case "BLUE":
                    {
                        _Color = "#38ABE8";
                        break;
                    }
                case "GREEN":
                    {
                        _Color = "#b8d7b1";
                        break;
                    }
                case "CREME":
                    {
                        _Color = "#D6A34D";
                        break;
                    }
                default:
                    {
                        _Color = "#38ABE8";
                        break;
                    }
            }
            // Users whose AccesCode is not "1" see "##" in place of the patient's name and first
            // name; age and sex are shown to every user.
            if (_User.AccesCode != "1")
            {
                LblPatientInfo.Text = LblPatientInfo.Text + "  <span style='color: " + ColorTranslator.ToHtml(Color.FromName(_Color)) + "'><strong>" + Resources.Projects.LblName + ": </strong></span>##";
                LblPatientInfo.Text = LblPatientInfo.Text + "  <span style='color: " + ColorTranslator.ToHtml(Color.FromName(_Color)) + "'><strong>" + Resources.Projects.LblFirstName + ": </strong></span>##";
            }
            else
            {
                LblPatientInfo.Text = LblPatientInfo.Text + "  <span style='color: " + ColorTranslator.ToHtml(Color.FromName(_Color)) + "'><strong>" + Resources.Projects.LblName + ": </strong></span>" + HttpUtility.HtmlEncode(_Patient.Name);
                LblPatientInfo.Text = LblPatientInfo.Text + "  <span style='color: " + ColorTranslator.ToHtml(Color.FromName(_Color)) + "'><strong>" + Resources.Projects.LblFirstName + ": </strong></span>" + HttpUtility.HtmlEncode(_Patient.FirstName);
            }
            LblPatientInfo.Text = LblPatientInfo.Text + "  <span style='color: " + ColorTranslator.ToHtml(Color.FromName(_Color)) + "'><strong>" + Resources.Projects.LblAge + ": </strong></span>" + _Patient.BirthDateLabel;
            LblPatientInfo.Text = LblPatientInfo.Text + "  <span style='color: " + ColorTranslator.ToHtml(Color.FromName(_Color)) + "'><strong>" + Resources.Projects.LblSexe + ": </strong></span>" + _Patient.SexLabel;

            // Recuperer La date d'entrée du patient dans l'étude
            var _FollowUp = new FollowUp();
            // The first-visit follow-up supplies the product begin date; when there is none, the
            // picker gets DateTime.MinValue.
            _FollowUp = BLL.ProjectManager.FollowUpGet("FirstVisite", ProjectCode, "", DrpPatient.SelectedValue, "00", Profile.Culture);
            if (!string.IsNullOrEmpty(_FollowUp.PatientCode))
            {
                DTPProductBeginEventDate.DateValue = _FollowUp.InitialFollowupDate;
            }
            else
            {
                DTPProductBeginEventDate.DateValue = DateTime.MinValue;
            }
            // Both the disease list and the treatment grid depend on the selected patient, so they
            // are refilled every time this method runs.
            Filllsts();

            InitializeSessionList();
        }

        /// <summary>
        /// Fills the event list from the INDESIRABLEEVENT referential, or from INDESIRABLEEFFECT
        /// when the selected fiche type is EFFECT. For STOP, only entries whose Code passes
        /// IsLinkedToFEI are kept.
        /// </summary>
        private void FillDrpEvent()
        {
            string TypeSaisie = BLL.CommunManager.ParametersGet("Code", "06").Value;
            List<Referenciel> _IndesirableList = new List<Referenciel>();
            // The INDESIRABLEEVENT list is always fetched first and is then replaced for EFFECT
            // sheets.
            _IndesirableList = BLL.CommunManager.ReferencielsList("AllKey", "", "INDESIRABLEEVENT");
            if (DrpFicheType.SelectedValue == "EFFECT")
            {
                _IndesirableList = BLL.CommunManager.ReferencielsList("AllKey", "", "INDESIRABLEEFFECT");
            }
          
            DrpEvent.Items.Clear();

            foreach (Referenciel _Referenciel in _IndesirableList)
            {
                if (DrpFicheType.SelectedValue == "STOP")
                {
                    if (Objects.Commun.Commun.IsLinkedToFEI(_Referenciel.Code))
                    {
                        // Text and value are both the label, so the EventCode saved from this list
                        // is the label text, not the referential code.
                        DrpEvent.Items.Add(new ListItem(_Referenciel.Label,_Referenciel.Label));
                    }
                }
                else
                {
                    DrpEvent.Items.Add(new ListItem(_Referenciel.Label,_Referenciel.Label));
                }
            }
            Objects.Commun.Commun.SortDrp(DrpEvent, true);
        }

        /// <summary>
        /// For AUTO sheets only the current FicheTypeCode is offered, labelled from FEITYPE;
        /// otherwise every FEITYPE entry is loaded and sorted. The current code is selected only if
        /// it exists in the list, so an unknown code leaves the drop-down's default selection.
        /// </summary>
        private void FillDrpFicheType()
        {
            if (NatureFiche != "AUTO")
            {
                Objects.Commun.Commun.FillDrp("FEITYPE", DrpFicheType, Profile.Culture);
                Objects.Commun.Commun.SortDrp(DrpFicheType, true);
            }
            else
            {
                DrpFicheType.Items.Add(new ListItem(CommunManager.ReferencesGetLabel("KeyCode", FicheTypeCode, "FEITYPE", Profile.Culture), FicheTypeCode));
            }
            if (DrpFicheType.Items.FindByValue(FicheTypeCode) != null)
            {
                this.DrpFicheType.SelectedValue = FicheTypeCode;
            }
        }

        /// <summary>
        /// The product list is always refilled. With "02" the event is fixed to EventCode;
        /// otherwise the full event list is built. The patient list is fixed to PatientCode for
        /// "Edit" or "02", rebuilt for "01", and left untouched when Mode contains none of these.
        /// Example: "New02" fixes both event and patient, and "New01" builds both lists.
        /// </summary>
        private void FillDrps()
        {
            FillDrpProduct();
            if (Mode.Contains("02"))
            {
                this.DrpEvent.Items.Clear();
                this.DrpEvent.Items.Add(new ListItem(EventCode, EventCode));
            }
            else
            {
                FillDrpEvent();
            }
            if (Mode.Contains("Edit") || Mode.Contains("02"))
            {
                this.DrpPatient.Items.Clear();
                this.DrpPatient.Items.Add(new ListItem(PatientCode, PatientCode));
            }
            else if (Mode.Contains("01"))
            {
                FillDrpPatient();
            }
        }

        /// <summary>
        /// STOP sheets list patients from the "EventSheet" responsibility query and all other types
        /// from "Actif". The choice uses the session FicheTypeCode, which
        /// DrpFicheType_SelectedIndexChanged keeps in step with the drop-down. Patient codes serve
        /// as both text and value, and the list is sorted.
        /// </summary>
        private void FillDrpPatient()
        {
            List<PatientResponsibilitie> _PatientResponsibilitieList = new List<PatientResponsibilitie>();
            DrpPatient.Items.Clear();
            if (FicheTypeCode == "STOP")
            {
                _PatientResponsibilitieList = BLL.ProjectManager.PatientResponsibilitieList("EventSheet", ProjectCode, "", "", "", "", "", Profile.Culture);
            }
            else
            {
                _PatientResponsibilitieList = BLL.ProjectManager.PatientResponsibilitieList("Actif", ProjectCode, "", "", "", "", "", Profile.Culture);
            }
            foreach (PatientResponsibilitie _PatientResponsibilitie in _PatientResponsibilitieList)
            {
                var Item = new ListItem(_PatientResponsibilitie.PatientCode, _PatientResponsibilitie.PatientCode);
                DrpPatient.Items.Add(Item);
            }
            Objects.Commun.Commun.SortDrp(DrpPatient, true);
        }


        /// <summary>
        /// Keeps only the internal products whose code equals the project's ProductCode, so the
        /// list holds just the matching entries, or none when nothing matches.
        /// </summary>
        private void FillDrpProduct()
        {
            Project _Project = new Project();
            _Project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            List<Product> _ProductList = new List<Product>();
            this.DrpIncrimineProduct.Items.Clear();
            _ProductList = BLL.ProjectManager.ProductsList("InternalProduct", Profile.Culture);
            foreach (Product _Product in _ProductList)
            {
                if (_Project.ProductCode == _Product.ProductCode)
                {
                    DrpIncrimineProduct.Items.Add(new ListItem(_Product.ProductLabel, _Product.ProductCode));
                }
            }
            Objects.Commun.Commun.SortDrp(DrpIncrimineProduct, true);

        }

        /// <summary>
        /// Fills the disease list from the "Maladie" form choices of the selected patient, using
        /// ChoiceValue as text and ChoiceCode as value; AutoUpdateAfterCallBack makes Anthem resend
        /// it after callbacks.
        /// </summary>
        private void Filllsts()
        {
            var _Data = new DataTable();
            _Data = BLL.ProjectManager.FormDataChoicesList("Maladie", ProjectCode, DrpPatient.SelectedValue, "", 0, "", "", "", "");
            LstMaladie.Items.Clear();
            foreach (DataRow _Drv in _Data.Rows)
            {
                LstMaladie.Items.Add(new ListItem(_Drv["ChoiceValue"].ToString(), _Drv["ChoiceCode"].ToString()));
            }
            LstMaladie.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// The EVOLUTION and GRAVITE lists come from the referentials. The effect caption and its
        /// two radio choices use EVENTFICHELABEL codes "23", "24" and "25", so EditSheet can
        /// restore a report's RelatedEffectCode only when it is "24" or "25".
        /// </summary>
        private void FillChks()
        {
            Objects.Commun.Commun.FillChkReferenciel("EVOLUTION", ChkEvolution);
            Objects.Commun.Commun.FillChkReferenciel("GRAVITE", ChkGravite);
            LblEffectTTT.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", "23", "EVENTFICHELABEL", Profile.Culture);
            RbtEffect.Items.Clear();
            RbtEffect.Items.Add(new ListItem(BLL.CommunManager.ReferencesGetLabel("KeyCode", "24", "EVENTFICHELABEL", Profile.Culture), "24"));
            RbtEffect.Items.Add(new ListItem(BLL.CommunManager.ReferencesGetLabel("KeyCode", "25", "EVENTFICHELABEL", Profile.Culture), "25"));
        }
        /// <summary>
        /// When the sheet was opened from a form question ("02"), cancelling clears that choice's
        /// DefaultValue in the session form before the popup closes.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (Mode.Contains("02"))
            {
                //concerne le choix des reponses (FEI)
                DefaultValue = "";
                // UpdateFEIQuestion writes the empty value, then clears ChoiceCode and
                // DefaultValue and reloads the opener, but only for the call-centre and follow-up
                // treatments.
                UpdateFEIQuestion();
            }
            var _Anthem = (Anthem.ImageButton)sender;
            // The close is queued as client script, so Anthem runs it in the browser once this
            // callback's response arrives.
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }

        /// <summary>
        /// Saves the sheet as a draft with status "00", inserting or updating the report and
        /// rewriting its detail rows. Page validators are checked first, then the date pickers: the
        /// end date may be empty, but every other date must parse. An empty patient list or event
        /// list ends the method silently, with no message.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                if (!Objects.Commun.Commun.IsDate(DTPBeginEventDate.TextValue))
                {
                    MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1",DTPBeginEventDate.TextValue));
                    return;
                }else if (!Objects.Commun.Commun.IsDate(DTPCallDate.TextValue))
                {
                    MessageManager.AlertMsg( Messages.MsgInvalidDate.Replace("#1", DTPCallDate.TextValue));
                    return;
                }
                else if (!string.IsNullOrEmpty(DTPEndEventDate.TextValue) && !Objects.Commun.Commun.IsDate(DTPEndEventDate.TextValue))
                {
                    MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPEndEventDate.TextValue));
                    return;
                }
                else if (!Objects.Commun.Commun.IsDate(DTPProductBeginEventDate.TextValue))
                {
                    MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPProductBeginEventDate.TextValue));
                    return;
                }
                else if (!Objects.Commun.Commun.IsDate(DTPProductEndEventDate.TextValue))
                {
                    MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPProductEndEventDate.TextValue));
                    return;
                }
                else if (DrpPatient.Items.Count == 0)
                {
                    return;
                }
                else if (DrpEvent.Items.Count == 0)
                {
                    return;
                }
                else
                {
                    // The existing report is looked up with the typed call date, by "EventCode"
                    // for EFFECT sheets and by "PatientCode" for the others. A non-empty
                    // ReportCode means the row exists and will be updated; otherwise a new row is
                    // inserted.
                    bool IsUpdateMode = false;
                    EventReport _EventReport = new EventReport();
                    if (FicheTypeCode == "EFFECT")
                    {
                        _EventReport = BLL.ProjectManager.EventReportGet("EventCode", ProjectCode, DrpPatient.SelectedValue, DrpFicheType.SelectedValue, DrpEvent.SelectedValue, Convert.ToDateTime(DTPCallDate.TextValue), Profile.Culture);
                    }
                    else
                    {
                        _EventReport = BLL.ProjectManager.EventReportGet("PatientCode", ProjectCode, DrpPatient.SelectedValue, DrpFicheType.SelectedValue, DrpEvent.SelectedValue, Convert.ToDateTime(DTPCallDate.TextValue), Profile.Culture);
                    }
                    if (!string.IsNullOrEmpty(_EventReport.ReportCode))
                    {
                        IsUpdateMode = true;
                    }
                    _EventReport.ProjectCode = ProjectCode;
                    _EventReport.FicheTypeCode = DrpFicheType.SelectedValue;
                    _EventReport.PatientCode = DrpPatient.SelectedValue;
                    _EventReport.CallDate = Convert.ToDateTime(DTPCallDate.TextValue);
                    _EventReport.EventCode = DrpEvent.SelectedValue;
                    _EventReport.Description = TxtComment.Text;
                    _EventReport.RelatedEffectCode = RbtEffect.SelectedValue;
                    _EventReport.EventBeginDate = Convert.ToDateTime(DTPBeginEventDate.TextValue);
                    // An empty end date is stored as the fixed date written in the code. Its day
                    // and month are both 01, so parsing it does not depend on the culture's
                    // day/month order.
                    if (string.IsNullOrEmpty(DTPEndEventDate.TextValue))
                    {
                        _EventReport.EventEndDate = Convert.ToDateTime("01/01/2040");
                    }
                    else
                    {
                        _EventReport.EventEndDate = Convert.ToDateTime(DTPEndEventDate.TextValue);
                    }
                    _EventReport.DoctorCode = DoctorCode;
                    _EventReport.ProductCode = this.DrpIncrimineProduct.SelectedValue;
                    _EventReport.ProductBeginDate = Convert.ToDateTime(DTPProductBeginEventDate.TextValue);
                    _EventReport.ProductEndDate = Convert.ToDateTime(DTPProductEndEventDate.TextValue);
                    // GraviteFlagCode is "1" when the gravity box is ticked and "0" otherwise;
                    // EditSheet reads it back the same way.
                    if (ChkFlqgGravite.Checked)
                    {
                        _EventReport.GraviteFlagCode = "1";
                    }
                    else
                    {
                        _EventReport.GraviteFlagCode = "0";
                    }
                    // Every save resets the status to "00" and sets all Created and Modified
                    // fields to now, on updates as well as on inserts.
                    _EventReport.StatusCode = "00";
                    _EventReport.CreatedBy = Page.User.Identity.Name;
                    _EventReport.ModifiedBy = Page.User.Identity.Name;
                    _EventReport.CreatedDate = DateTime.Now;
                    _EventReport.ModifiedDate = DateTime.Now;
                    _EventReport.LastUpdate = DateTime.Now;
                    if (!IsUpdateMode)
                    {
                        // A new report gets its code from the REPORTEVENT counter before
                        // insertion, so the detail rows written below can carry the same code.
                        _EventReport.ReportCode = BLL.CommunManager.CountersAllocNum("REPORTEVENT").ToString();
                        BLL.ProjectManager.EventReportInsert("Insert", _EventReport);
                    }
                    else if (IsUpdateMode)
                    {
                        BLL.ProjectManager.EventReportUpdate("Update", _EventReport);
                    }
                    // On update, existing EVOLUTION rows are deleted before the ticked ones are
                    // inserted, so the stored set equals the current selection; an insert has
                    // nothing to delete.
                    if (IsUpdateMode)
                    {
                        BLL.ProjectManager.EventReportsDetailDelete("KeyWord", ProjectCode, _EventReport.ReportCode, "", "EVOLUTION", "");
                    }
                    // The saved patient and report codes are kept in the session under these two
                    // keys.
                    Session["EventReportSelectedPatientKey"] = _EventReport.PatientCode;
                    Session["EventReportSelectedReportKey"] = _EventReport.ReportCode;
                    EventReportsDetail _EventReportsDetail;
                    foreach (ListItem _ListItem in ChkEvolution.Items)
                    {
                        if (_ListItem.Selected)
                        {
                            _EventReportsDetail = new EventReportsDetail();
                            _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                            _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                            _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                            _EventReportsDetail.KeyWord = "EVOLUTION";
                            _EventReportsDetail.FieldCode = _ListItem.Value;
                            _EventReportsDetail.FieldLabel = _ListItem.Text;
                            _EventReportsDetail.BeginDate = DateTime.Now;
                            _EventReportsDetail.EndDate = DateTime.Now;
                            _EventReportsDetail.CreatedBy = Page.User.Identity.Name;
                            _EventReportsDetail.ModifiedBy = Page.User.Identity.Name;
                            _EventReportsDetail.CreatedDate = DateTime.Now;
                            _EventReportsDetail.ModifiedDate = DateTime.Now;
                            _EventReportsDetail.LastUpdate = DateTime.Now;
                            BLL.ProjectManager.EventReportsDetailInsert("Insert", _EventReportsDetail);
                        }
                    }
                    // On update, GRAVITE rows are removed and then re-inserted only while the
                    // gravity flag is ticked. Unticking the flag and saving therefore removes all
                    // gravity details, even if boxes were still selected in the disabled list.
                    if (IsUpdateMode)
                    {
                        BLL.ProjectManager.EventReportsDetailDelete("KeyWord", ProjectCode, _EventReport.ReportCode, "", "GRAVITE", "");
                    }
                    if (this.ChkFlqgGravite.Checked)
                    {
                        foreach (ListItem _ListItem in ChkGravite.Items)
                        {
                            if (_ListItem.Selected)
                            {
                                _EventReportsDetail = new EventReportsDetail();
                                _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                                _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                                _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                                _EventReportsDetail.KeyWord = "GRAVITE";
                                _EventReportsDetail.FieldCode = _ListItem.Value;
                                _EventReportsDetail.FieldLabel = _ListItem.Text;
                                _EventReportsDetail.BeginDate = DateTime.Now;
                                _EventReportsDetail.EndDate = DateTime.Now;
                                _EventReportsDetail.CreatedBy = Page.User.Identity.Name;
                                _EventReportsDetail.ModifiedBy = Page.User.Identity.Name;
                                _EventReportsDetail.CreatedDate = DateTime.Now;
                                _EventReportsDetail.ModifiedDate = DateTime.Now;
                                _EventReportsDetail.LastUpdate = DateTime.Now;
                                BLL.ProjectManager.EventReportsDetailInsert("Insert", _EventReportsDetail);
                            }
                        }
                    }
                    // With "01", the patient list and panel are refreshed and the opener is
                    // reloaded. With "02", the originating form choice gets DefaultValue "1"
                    // through UpdateFEIQuestion. The window.close script is queued in every case,
                    // so for "02" it is queued twice.
                    if (Mode.Contains("01"))
                    {
                        FillDrpPatient();
                        FillDetailPatient();
                        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
                    }
                    else if (Mode.Contains("02"))
                    {
                        // Save writes "1" into the choice where Cancel writes "".
                        DefaultValue = "1";
                        UpdateFEIQuestion();
                        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
                    } 
                    Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
                }
            }
        }

        /// <summary>
        /// Applies DefaultValue to the session form only when "Numtraitement" is the call-centre or
        /// follow-up treatment; every choice with ChoiceCode under a question with QuestionCode
        /// gets the value. Afterwards ChoiceCode and DefaultValue are cleared, IsFormLoaded is set
        /// to false and the opener is reloaded. For any other treatment nothing changes, including
        /// those properties.
        /// </summary>
        private void UpdateFEIQuestion()
        {
            if (Objects.Commun.Commun.CALLCENTERTREAT == Session["Numtraitement"].ToString() || 
                Objects.Commun.Commun.FOLLOWUPTREAT == Session["Numtraitement"].ToString())
            {
                // The session must hold a FormDataHeader that enumerates areas; each area
                // enumerates question details and each detail enumerates choices.
                foreach (FormArea _FormArea in (FormDataHeader)Session["FormDataHeader"])
                {
                    foreach (FormDataDetail _FormDataDetail in _FormArea)
                    {
                        if (_FormDataDetail.QuestionCode == QuestionCode)
                        {
                            foreach (FormDataChoice _FormDataChoice in _FormDataDetail)
                            {
                                if (_FormDataChoice.ChoiceCode == ChoiceCode)
                                {
                                    _FormDataChoice.DefaultValue = DefaultValue;
                                }
                            }
                        }
                    }
                }
                // Clearing matters because Page_Load copies these parameters only when they are
                // present, so a later sheet opened without them would otherwise reuse these
                // values.
                ChoiceCode = "";
                DefaultValue = "";
                Session["IsFormLoaded"] = false;
                Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            }
        }

        /// <summary>
        /// The query key is "FicheTraitement" followed by the culture; for example, culture "fr"
        /// gives "FicheTraitementfr". The resulting table is bound to the treatment grid.
        /// </summary>
        private void InitializeSessionList()
        {
            var _Data = new DataTable();
            _Data = BLL.ProjectManager.FormDataChoicesList("FicheTraitement" + Profile.Culture, ProjectCode, DrpPatient.SelectedValue, "", 0, "", "", "", "");
            FillGVTreatment(_Data);
        }

        /// <summary>
        /// Public, so any DataTable can be bound to the grid; UpdateAfterCallBack makes Anthem
        /// resend the grid after a callback.
        /// </summary>
        public void FillGVTreatment(DataTable dt)
        {
            GVTreatment.DataSource = dt;
            GVTreatment.DataBind();
            GVTreatment.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Row attributes and styling are delegated to RowAddAttributes with the current theme.
        /// </summary>
        protected void GVTreatment_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        }

        protected void GVTreatment_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
        {
        }

        /// <summary>
        /// Changing the patient refreshes the doctor, the patient summary, the product begin date,
        /// the disease list and the treatment grid.
        /// </summary>
        protected void DrpPatient_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDetailPatient();
        }

        /// <summary>
        /// Only enables or disables the gravity list; the selection inside it is kept, but
        /// ImgBtnSave_Click and ValidateFiche ignore it while the flag is unticked.
        /// </summary>
        protected void ChkFlqgGravite_CheckedChanged(object sender, EventArgs e)
        {
            this.ChkGravite.Enabled = ChkFlqgGravite.Checked;
        }

        /// <summary>
        /// Validation needs a project, a selected patient and, unlike saving, a parsable end date.
        /// The user is then asked to confirm with a message naming the patient.
        /// </summary>
        protected void ImgBtnValidate_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (!string.IsNullOrEmpty(ProjectCode) && !string.IsNullOrEmpty(DrpPatient.SelectedValue))
            {
                if (Objects.Commun.Commun.IsDate(DTPEndEventDate.TextValue))
                {
                    // The delegate defers ValidateFiche until the user confirms in
                    // MessageManager's dialog; ValidateFiche is reached only this way.
                    BLL.Delegate _Delegate = new BLL.Delegate(ValidateFiche);
                    BLL.MessageManager.Confirm(Resources.Messages.MsgConfirmValidateFiche.Replace("#1", DrpPatient.SelectedValue), _Delegate);
                }
                else
                {
                    // MsgRequiredValidDate is shown with the end-date text in place of "#1".
                    BLL.MessageManager.AlertMsg(Resources.Projects.MsgRequiredValidDate.Replace("#1", DTPEndEventDate.TextValue));
                }
            }
        }

        /// <summary>
        /// Finalises the sheet. It re-checks the other dates, applies the STOP or EFFECT side
        /// effects, rewrites the report with status "01" along with its detail rows, reloads the
        /// form, mails the PDF and reloads the opener.
        /// </summary>
        private void ValidateFiche()
        {
            // The end date is not re-checked here because ImgBtnValidate_Click already required
            // it.
            if (!Objects.Commun.Commun.IsDate(DTPBeginEventDate.TextValue))
            {
                MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPBeginEventDate.TextValue));
                return;
            }
            else if (!Objects.Commun.Commun.IsDate(DTPCallDate.TextValue))
            {
                MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPCallDate.TextValue));
                return;
            }
            else if (!Objects.Commun.Commun.IsDate(DTPProductBeginEventDate.TextValue))
            {
                MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPProductBeginEventDate.TextValue));
                return;
            }
            else if (!Objects.Commun.Commun.IsDate(DTPProductEndEventDate.TextValue))
            {
                MessageManager.AlertMsg(Messages.MsgInvalidDate.Replace("#1", DTPProductEndEventDate.TextValue));
                return;
            }
            Patient _Patient = new Patient();
            _Patient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, DrpPatient.SelectedValue, Profile.Culture);
            PatientResponsibilitie _PatientResponsibilitie;
            // A STOP sheet stops the patient: stop flag "1", activity flag "0", stop code set to
            // the selected event, and stop date set to now. It also deactivates the latest
            // responsibility, deletes follow-ups through the "AllActionForPatientCode" query, and
            // logs an automatic event. None of this runs when the patient is not found.
            if (FicheTypeCode == "STOP")
            {
                if (!string.IsNullOrEmpty(_Patient.PatientCode))
                {
                    _Patient.StopFlagCode = "1";
                    _Patient.ActivityFlagCode = "0";
                    _Patient.StopCode = DrpEvent.SelectedValue;
                    _Patient.StopDate = DateTime.Now;
                    _Patient.CreatedDate = DateTime.Now;
                    _Patient.CreatedBy = Page.User.Identity.Name;
                    _Patient.ModifiedDate = DateTime.Now;
                    _Patient.ModifiedBy = Page.User.Identity.Name;
                    _Patient.LastUpdate = DateTime.Now;
                    BLL.ProjectManager.PatientUpdate("Update", _Patient);
                    _PatientResponsibilitie = new PatientResponsibilitie();
                    // The latest responsibility is looked up again and set inactive only when one
                    // exists.
                    _PatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("LastResponsibles", ProjectCode, DrpPatient.SelectedValue, DateTime.Now, Profile.Culture);
                    if (!string.IsNullOrEmpty(_PatientResponsibilitie.PatientCode))
                    {
                        _PatientResponsibilitie.ActivityFlagCode = "0";
                        _PatientResponsibilitie.CreatedDate = DateTime.Now;
                        _PatientResponsibilitie.CreatedBy = Page.User.Identity.Name;
                        _PatientResponsibilitie.ModifiedDate = DateTime.Now;
                        _PatientResponsibilitie.ModifiedBy = Page.User.Identity.Name;
                        _PatientResponsibilitie.LastUpdate = DateTime.Now;
                        BLL.ProjectManager.PatientResponsibilitieUpdate("Update", _PatientResponsibilitie);
                    }
                    BLL.ProjectManager.FollowUpDelete("AllActionForPatientCode", ProjectCode, "", DrpPatient.SelectedValue, "00");
                    // The logged event carries the selected event's display text, and the project
                    // and patient codes joined with '|', e.g. "P1|PAT7".
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", _Patient.ProjectCode, "5", "5", _Patient.PatientCode, "5", _Patient.PatientCode, _Patient.ProjectCode + "|" + _Patient.PatientCode, DrpEvent.SelectedItem.Text, Page.User.Identity.Name, DateTime.Now);
                }
            }
            else if (FicheTypeCode == "EFFECT")
            {
                // EFFECT sheets only log an automatic patient event; fiche types other than STOP
                // and EFFECT do neither.
                BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "3", "5", PatientCode, "5", PatientCode, ProjectCode + "|" + PatientCode, DrpEvent.SelectedItem.Text, Page.User.Identity.Name, DateTime.Now);
            }
            // The report is fetched again with the same keys ImgBtnSave_Click used. Status "01" is
            // what makes EditSheet show the sheet read-only afterwards.
            EventReport _EventReport = new EventReport();
            if (FicheTypeCode == "EFFECT")
            {
                _EventReport = BLL.ProjectManager.EventReportGet("EventCode", ProjectCode, DrpPatient.SelectedValue, DrpFicheType.SelectedValue, DrpEvent.SelectedValue, Convert.ToDateTime(DTPCallDate.TextValue), Profile.Culture);
            }
            else
            {
                _EventReport = BLL.ProjectManager.EventReportGet("PatientCode", ProjectCode, DrpPatient.SelectedValue, DrpFicheType.SelectedValue, DrpEvent.SelectedValue, Convert.ToDateTime(DTPCallDate.TextValue), Profile.Culture);
            }
            _EventReport.StatusCode = "01";
            _EventReport.CallDate = Convert.ToDateTime(DTPCallDate.TextValue);
            _EventReport.EventEndDate = DTPEndEventDate.DateValue;
            _EventReport.EventBeginDate = Convert.ToDateTime(DTPBeginEventDate.TextValue);
            _EventReport.ProductBeginDate = Convert.ToDateTime(DTPProductBeginEventDate.TextValue);
            _EventReport.ProductEndDate = Convert.ToDateTime(DTPProductEndEventDate.TextValue);
            _EventReport.ProductCode = this.DrpIncrimineProduct.SelectedValue;
            _EventReport.Description = this.TxtComment.Text;
            if (this.ChkFlqgGravite.Checked)
            {
                _EventReport.GraviteFlagCode = "1";
            }
            else
            {
                _EventReport.GraviteFlagCode = "0";
            }
            _EventReport.ModifiedBy = Page.User.Identity.Name;
            _EventReport.ModifiedDate = DateTime.Now;
            _EventReport.LastUpdate = DateTime.Now;
            BLL.ProjectManager.EventReportUpdate("Update", _EventReport);
            // EVOLUTION and GRAVITE rows are deleted for the session ReportCode and re-inserted
            // from the ticked boxes; gravity rows are inserted only while the flag is ticked.
            BLL.ProjectManager.EventReportsDetailDelete("KeyWord", ProjectCode, ReportCode, "", "EVOLUTION", "");
            EventReportsDetail _EventReportsDetail;
            foreach (ListItem _ListItem in ChkEvolution.Items)
            {
                if (_ListItem.Selected)
                {
                    _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = "EVOLUTION";
                    _EventReportsDetail.FieldCode = _ListItem.Value;
                    _EventReportsDetail.FieldLabel = _ListItem.Text;
                    _EventReportsDetail.BeginDate = DateTime.Now;
                    _EventReportsDetail.EndDate = DateTime.Now;
                    _EventReportsDetail.CreatedBy = Page.User.Identity.Name;
                    _EventReportsDetail.ModifiedBy = Page.User.Identity.Name;
                    _EventReportsDetail.CreatedDate = DateTime.Now;
                    _EventReportsDetail.ModifiedDate = DateTime.Now;
                    _EventReportsDetail.LastUpdate = DateTime.Now;
                    BLL.ProjectManager.EventReportsDetailInsert("Insert", _EventReportsDetail);
                }
            }
            BLL.ProjectManager.EventReportsDetailDelete("KeyWord", ProjectCode, ReportCode, "", "GRAVITE", "");
            if (this.ChkFlqgGravite.Checked)
            {
                foreach (ListItem _ListItem in ChkGravite.Items)
                {
                    if (_ListItem.Selected)
                    {
                        _EventReportsDetail = new EventReportsDetail();
                        _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                        _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                        _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                        _EventReportsDetail.KeyWord = "GRAVITE";
                        _EventReportsDetail.FieldCode = _ListItem.Value;
                        _EventReportsDetail.FieldLabel = _ListItem.Text;
                        _EventReportsDetail.BeginDate = DateTime.Now;
                        _EventReportsDetail.EndDate = DateTime.Now;
                        _EventReportsDetail.CreatedBy = Page.User.Identity.Name;
                        _EventReportsDetail.ModifiedBy = Page.User.Identity.Name;
                        _EventReportsDetail.CreatedDate = DateTime.Now;
                        _EventReportsDetail.ModifiedDate = DateTime.Now;
                        _EventReportsDetail.LastUpdate = DateTime.Now;
                        BLL.ProjectManager.EventReportsDetailInsert("Insert", _EventReportsDetail);
                    }
                }
            }
            // EditSheet reloads the report, now in status "01", which disables the panel and hides
            // both buttons; the patient list and panel are then rebuilt.
            EditSheet();
            FillDrpPatient();
            FillDetailPatient();
            // SendMail runs after all the database updates; an error inside it is shown to the
            // user but does not undo them.
            SendMail();
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
        }

        /// <summary>
        /// Stores the new type in the session first, because FillDrps and FillDrpPatient read
        /// FicheTypeCode. It then rebuilds the lists and asks Anthem to resend the panel.
        /// </summary>
        protected void DrpFicheType_SelectedIndexChanged(object sender, EventArgs e)
        {
            FicheTypeCode = this.DrpFicheType.SelectedValue;
            FillDrps();
            PnlSheet.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// The session's effect list is emptied before Export because FillFicheSession only appends
        /// to it, whereas it reassigns EventReportDetailList; the session must already hold the
        /// effect list. The PDF is sent to each ';'-separated address in the project's
        /// MailAPHDeputy. Any exception shows its message to the user and ends the sending.
        /// </summary>
        private void SendMail()
        {
            try
            {
                ((List<EventReportsDetail>)System.Web.HttpContext.Current.Session["EventReportDetailEffetList"]).Clear();
                // Export writes the PDF and returns its physical path, which is attached to each
                // mail.
                string AttachFilePath = Export();
                                
                var _Project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                string _MailTo = _Project.MailAPHDeputy;

                // The same subject, with the patient code in place of "#1", is passed both as the
                // first argument and as the subject argument.
                string subject = Resources.Projects.LblFeiSubject.Replace("#1", PatientCode);
                string[] MailTos;
                string _MailAPHDeputy = _MailTo;
                char[] delimiter = { Convert.ToChar(";") };
                // Example: two addresses joined by one ';' give two sends; a trailing ';' adds an
                // empty entry that is passed on as well.
                MailTos = _MailAPHDeputy.Split(delimiter);
                foreach (string To in MailTos)
                {
                    Objects.Commun.Commun.SendMailAuto(Resources.Projects.LblFeiSubject.Replace("#1", PatientCode), To, subject, AttachFilePath);
                }
            }
            catch (Exception ex)
            {
                BLL.MessageManager.AlertMsg(ex.Message);
            }
        }

        /// <summary>
        /// Builds the report data in the session. EventReportDetailList starts with the report's
        /// stored details. For each report in "EventReportSelected", it then gets the patient's
        /// diseases and treatments, the recorded sex and gravity flag (Flag false), and every SEXE,
        /// EVOLUTION, OUINON and GRAVITE option not already present (Flag true). The effect entry
        /// and the EVENTFICHELABEL options go to EventReportDetailEffetList instead.
        /// </summary>
        private void FillFicheSession()
        {
            // Reassigned on every call, so entries from an earlier export are dropped here.
            Session["EventReportDetailList"] = BLL.ProjectManager.EventReportsDetailList("ReportCode", ProjectCode, ReportCode, PatientCode, "", Profile.Culture);
            List<Reference> _ReferenceList = new List<Reference>();
            _ReferenceList = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "SEXE");
            List<Referenciel> _EvolutionList = new List<Referenciel>();
            _EvolutionList = BLL.CommunManager.ReferencielsList("AllKey", "", "EVOLUTION");
            List<Reference> _YesNoList = new List<Reference>();
            _YesNoList = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "OUINON");
            List<Reference> _EffectYesNoList = new List<Reference>();
            _EffectYesNoList = BLL.CommunManager.ReferencesList("AllEffectKey", Profile.Culture, "", "EVENTFICHELABEL");
            List<Referenciel> _GraviteList = new List<Referenciel>();
            _GraviteList = BLL.CommunManager.ReferencielsList("AllKey", "", "GRAVITE");
            // The session must hold "EventReportSelected". Disease and treatment tables are
            // queried once per selected report, using the session PatientCode.
            foreach (EventReport _EventReport in (List<EventReport>)Session["EventReportSelected"])
            {
                _EventReport.Theme = Profile.Theme;
                var _MaladieData = new DataTable();
                _MaladieData = BLL.ProjectManager.FormDataChoicesList("Maladie", ProjectCode, PatientCode, "", 0, "", "", "", "");
                foreach (DataRow _DataRow in _MaladieData.Rows)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = "MALADIE";
                    _EventReportsDetail.FieldCode = _DataRow["ChoiceCode"].ToString();
                    _EventReportsDetail.FieldLabel = _DataRow["ChoiceValue"].ToString();
                    _EventReportsDetail.Flag = false;
                    _EventReportsDetail.Theme = Profile.Theme;
                    ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_EventReportsDetail);
                }
                var _TreatmentData = new DataTable();
                _TreatmentData = BLL.ProjectManager.FormDataChoicesList("Traitement", ProjectCode, PatientCode, "", 0, "", "", "", "");
                foreach (DataRow _DataRow in _TreatmentData.Rows)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = "TRAITEMENT";
                    _EventReportsDetail.FieldCode = _DataRow["ChoiceCode"].ToString();
                    _EventReportsDetail.FieldLabel = _DataRow["ChoiceValue"].ToString();
                    // Treatment rows must carry FormDateBegin and FormDateEnd values that
                    // Convert.ToDateTime can parse in the current culture.
                    _EventReportsDetail.BeginDate = Convert.ToDateTime(_DataRow["FormDateBegin"].ToString());
                    _EventReportsDetail.EndDate = Convert.ToDateTime(_DataRow["FormDateEnd"].ToString());
                    _EventReportsDetail.Flag = false;
                    _EventReportsDetail.Theme = Profile.Theme;
                    ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_EventReportsDetail);
                }
                // The sex actually recorded on the report comes first, with Flag false; the SEXE
                // options added next carry Flag true.
                EventReportsDetail _SexEventReportsDetail = new EventReportsDetail();
                _SexEventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                _SexEventReportsDetail.PatientCode = _EventReport.PatientCode;
                _SexEventReportsDetail.ReportCode = _EventReport.ReportCode;
                _SexEventReportsDetail.KeyWord = "SEXE"; 
                _SexEventReportsDetail.FieldCode = _EventReport.SexCode;
                _SexEventReportsDetail.FieldLabel = _EventReport.SexLabel;
                _SexEventReportsDetail.Flag = false;
                _SexEventReportsDetail.Theme = Profile.Theme;
                ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_SexEventReportsDetail);
                foreach (Reference _Reference in _ReferenceList)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = _Reference.KeyWord;
                    _EventReportsDetail.FieldCode = _Reference.Code;
                    _EventReportsDetail.FieldLabel = _Reference.Label;
                    _EventReportsDetail.Flag = true;
                     _EventReportsDetail.Theme = Profile.Theme;
                    // An option is added only when no entry with the same project, report,
                    // patient, keyword and code exists, so a recorded value added earlier is not
                    // repeated as an option.
                    if (!ExistField(_EventReportsDetail.ProjectCode, _EventReportsDetail.ReportCode, _EventReportsDetail.PatientCode, _EventReportsDetail.KeyWord, _EventReportsDetail.FieldCode))
                    {
                        ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_EventReportsDetail);
                    }
                }
                foreach (Referenciel _Ref in _EvolutionList)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = _Ref.KeyWord;
                    _EventReportsDetail.FieldCode = _Ref.Code;
                    _EventReportsDetail.FieldLabel = _Ref.Label;
                    _EventReportsDetail.Flag = true;
                     _EventReportsDetail.Theme = Profile.Theme;
                    if (!ExistField(_EventReportsDetail.ProjectCode, _EventReportsDetail.ReportCode, _EventReportsDetail.PatientCode, _EventReportsDetail.KeyWord, _EventReportsDetail.FieldCode))
                    {
                        ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_EventReportsDetail);
                    }
                }
                EventReportsDetail _GraviteEventReportsDetail = new EventReportsDetail();
                _GraviteEventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                _GraviteEventReportsDetail.PatientCode = _EventReport.PatientCode;
                _GraviteEventReportsDetail.ReportCode = _EventReport.ReportCode;
                // The recorded gravity flag is filed under keyword "OUINON" so that the OUINON
                // options added next can be matched against it.
                _GraviteEventReportsDetail.KeyWord = "OUINON";
                _GraviteEventReportsDetail.FieldCode = _EventReport.GraviteFlagCode;
                _GraviteEventReportsDetail.FieldLabel = _EventReport.GraviteFlagLabel;
                _GraviteEventReportsDetail.Flag = false;
                 _GraviteEventReportsDetail.Theme = Profile.Theme;
                ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_GraviteEventReportsDetail);
                foreach (Reference _Ref in _YesNoList)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = _Ref.KeyWord;
                    _EventReportsDetail.FieldCode = _Ref.Code;
                    _EventReportsDetail.FieldLabel = _Ref.Label;
                    _EventReportsDetail.Flag = true;
                     _EventReportsDetail.Theme = Profile.Theme;
                    if (!ExistField(_EventReportsDetail.ProjectCode, _EventReportsDetail.ReportCode, _EventReportsDetail.PatientCode, _EventReportsDetail.KeyWord, _EventReportsDetail.FieldCode))
                    {
                        ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_EventReportsDetail);
                    }
                }
                foreach (Referenciel _Ref in _GraviteList)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = _Ref.KeyWord;
                    _EventReportsDetail.FieldCode = _Ref.Code;
                    _EventReportsDetail.FieldLabel = _Ref.Label;
                    _EventReportsDetail.Flag = true;
                     _EventReportsDetail.Theme = Profile.Theme;
                    if (!ExistField(_EventReportsDetail.ProjectCode, _EventReportsDetail.ReportCode, _EventReportsDetail.PatientCode, _EventReportsDetail.KeyWord, _EventReportsDetail.FieldCode))
                    {
                        ((List<EventReportsDetail>)Session["EventReportDetailList"]).Add(_EventReportsDetail);
                    }
                }
                // The report's related effect is recorded under EVENTFICHELABEL in the separate
                // effect list, which feeds subreport 0.
                EventReportsDetail _EffectEventReportsDetail = new EventReportsDetail();
                _EffectEventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                _EffectEventReportsDetail.PatientCode = _EventReport.PatientCode;
                _EffectEventReportsDetail.ReportCode = _EventReport.ReportCode;
                _EffectEventReportsDetail.KeyWord = "EVENTFICHELABEL";
                _EffectEventReportsDetail.FieldCode = _EventReport.RelatedEffectCode;
                _EffectEventReportsDetail.FieldLabel = _EventReport.RelatedEffectLabel;
                _EffectEventReportsDetail.Flag = false;
                 _EffectEventReportsDetail.Theme = Profile.Theme;
                ((List<EventReportsDetail>)Session["EventReportDetailEffetList"]).Add(_EffectEventReportsDetail);
                foreach (Reference _Ref in _EffectYesNoList)
                {
                    EventReportsDetail _EventReportsDetail = new EventReportsDetail();
                    _EventReportsDetail.ProjectCode = _EventReport.ProjectCode;
                    _EventReportsDetail.PatientCode = _EventReport.PatientCode;
                    _EventReportsDetail.ReportCode = _EventReport.ReportCode;
                    _EventReportsDetail.KeyWord = _Ref.KeyWord;
                    _EventReportsDetail.FieldCode = _Ref.Code;
                    _EventReportsDetail.FieldLabel = _Ref.Label;
                    _EventReportsDetail.Flag = true;
                     _EventReportsDetail.Theme = Profile.Theme;
                    // ExistEffectField runs the same five-key check against the effect list.
                    if (!ExistEffectField(_EventReportsDetail.ProjectCode, _EventReportsDetail.ReportCode, _EventReportsDetail.PatientCode, _EventReportsDetail.KeyWord, _EventReportsDetail.FieldCode))
                    {
                        ((List<EventReportsDetail>)Session["EventReportDetailEffetList"]).Add(_EventReportsDetail);
                    }
                }
            }
        }

        /// <summary>
        /// Loads EventSheet.rpt from the site path into Etat. When ReportCode is set, it binds the
        /// main report to "EventReportSelected", subreport 0 to the effect list and subreports 1 to
        /// 6 to the shared detail list, then writes the labels through FillFilters. Without a
        /// ReportCode, the template is loaded with no data bound.
        /// </summary>
        private void FillFicheDataSource()
        {
            string reportPath = "/" + Session["SitePath"].ToString() + "/Reports/Projects/EventSheet.rpt";
            // The Etat getter creates a document when the session has none, so this test holds on
            // every call and the next test never does. The previous document is closed and
            // disposed, and reading Etat afterwards stores a fresh ReportDocument.
            if (Etat != null)
            {
                Etat.Close();
                Etat.Dispose();
                Etat = null;
            }
            if (Etat == null)
            {
                Etat = new ReportDocument();
            }
            string ReportFile = Server.MapPath(reportPath);
            Etat.Load(ReportFile);
            if (!string.IsNullOrEmpty(ReportCode))
            {
                // The session must hold all three lists; subreport order is fixed by the template,
                // and index 0 alone is bound to the effect list.
                Etat.SetDataSource((List<EventReport>)Session["EventReportSelected"]);
                Etat.Subreports[0].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailEffetList"]);
                Etat.Subreports[1].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
                Etat.Subreports[2].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
                Etat.Subreports[3].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
                Etat.Subreports[4].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
                Etat.Subreports[5].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
                Etat.Subreports[6].SetDataSource((List<EventReportsDetail>)Session["EventReportDetailList"]);
                List<Reference> _ReferenceList = new List<Reference>();
                _ReferenceList = BLL.CommunManager.ReferencesList("AllKey", Profile.Culture, "", "EVENTFICHELABEL");
                // Labels are sorted ascending by Code because FillFilters assigns them to report
                // fields by position.
                _ReferenceList.Sort(new ReferenceCollection(System.Web.UI.WebControls.SortDirection.Ascending.ToString(), "Code"));
                FillFilters(Etat, _ReferenceList);
            }
        }
        /// <summary>
        /// Called by SendMail. Refreshes the session data, sets Flag and Theme on every report and
        /// detail entry, binds and exports the report as a PDF into the site's Upload/Temp folder,
        /// and returns the physical path. The file name is the sanitized patient code, "_", then
        /// GetFileName's result, passed through CreateNameFile.
        /// </summary>
        public string Export()
        {
            FillFicheSession();
            foreach (EventReport _EventReport in (List<EventReport>)HttpContext.Current.Session["EventReportSelected"])
            {
                // "SelectedIsEmpty" must be a bool in the session. When it is true, every report
                // and detail entry gets Flag true; otherwise reports get false and detail entries
                // keep the Flag set by FillFicheSession.
                if ((bool)Session["SelectedIsEmpty"])
                {
                    _EventReport.Flag = true;
                }
                else
                {
                    _EventReport.Flag = false;
                }

                _EventReport.Theme = Profile.Theme;
            }

            foreach (EventReportsDetail _EventReportsDetail in (List<EventReportsDetail>)HttpContext.Current.Session["EventReportDetailList"])
            {
                if ((bool)Session["SelectedIsEmpty"])
                {
                    _EventReportsDetail.Flag = true;
                }

                _EventReportsDetail.Theme = Profile.Theme;
            }

            foreach (EventReportsDetail _EventReportsDetail in (List<EventReportsDetail>)HttpContext.Current.Session["EventReportDetailEffetList"])
            {
                if ((bool)Session["SelectedIsEmpty"])
                {
                    _EventReportsDetail.Flag = true;
                }

                _EventReportsDetail.Theme = Profile.Theme;
            }

            FillFicheDataSource();
            string FileName = GetFileName();
            // Example: patient code "A/1", user "user1" and title part "Sheet" give
            // "A_1_user1_Sheet.pdf" before CreateNameFile.
            FileName = ToFileNamePart(PatientCode) + "_" + FileName + ".pdf";
            FileName = Objects.Commun.Commun.CreateNameFile(FileName);
            // The file goes under the session's SitePath in Upload/Temp and is mapped to a
            // physical path for Crystal Reports.
            string fichierpath = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Temp/" + FileName;
            string strFile = HttpContext.Current.Server.MapPath(fichierpath);
            // The options object used is Etat's own ExportOptions, so setting PDF format and the
            // disk destination on it configures Etat.Export directly; the object created just
            // before it is replaced.
            var CrExportOptions = default(ExportOptions);
            var CrDiskFileDestinationOptions = default(DiskFileDestinationOptions);
            try
            {
                CrExportOptions = new ExportOptions();
                CrDiskFileDestinationOptions = new DiskFileDestinationOptions();
                CrExportOptions = Etat.ExportOptions;
                CrExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat;
                CrExportOptions.ExportDestinationType = ExportDestinationType.DiskFile;
                CrDiskFileDestinationOptions.DiskFileName = strFile;
                CrExportOptions.DestinationOptions = CrDiskFileDestinationOptions;
                // Any exception from the export is caught and ignored, and the path is returned
                // whether or not the file was written.
                Etat.Export();
            }
            catch
            {
            }
            return strFile;
        }

        /// <summary>
        /// Replaces each character returned by Path.GetInvalidFileNameChars with '_'; for example,
        /// "P/01" becomes "P_01".
        /// </summary>
        private static string ToFileNamePart(string value)
        {
            foreach (char c in Path.GetInvalidFileNameChars())
            {
                value = value.Replace(c, '_');
            }
            return value;
        }

        /// <summary>
        /// Linear search of EventReportDetailList for an entry matching all five keys; it also sets
        /// Theme on every entry it passes before a match.
        /// </summary>
        private bool ExistField(string projectCode, string reportCode, string patientCode, string keyWord, string filed)
        {
            bool functionReturnValue = false;
            foreach (EventReportsDetail _EventReportsDetail in (List<EventReportsDetail>)Session["EventReportDetailList"])
            {
                 _EventReportsDetail.Theme = Profile.Theme;
                if (_EventReportsDetail.ProjectCode == projectCode && _EventReportsDetail.ReportCode == reportCode && _EventReportsDetail.PatientCode == patientCode && _EventReportsDetail.KeyWord == keyWord && _EventReportsDetail.FieldCode == filed)
                {
                    return true;
                }
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Same search as ExistField, but over EventReportDetailEffetList.
        /// </summary>
        private bool ExistEffectField(string projectCode, string reportCode, string patientCode, string keyWord, string filed)
        {
            bool functionReturnValue = false;
            foreach (EventReportsDetail _EventReportsDetail in (List<EventReportsDetail>)Session["EventReportDetailEffetList"])
            {
                 _EventReportsDetail.Theme = Profile.Theme;
                if (_EventReportsDetail.ProjectCode == projectCode && _EventReportsDetail.ReportCode == reportCode && _EventReportsDetail.PatientCode == patientCode && _EventReportsDetail.KeyWord == keyWord && _EventReportsDetail.FieldCode == filed)
                {
                    return true;
                }
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Writes label texts into report text objects by position: the I-th label goes to
        /// "FieldName" + I. Indexes 6, 11, 16–18, 19 and 22 live in named subreports, the other
        /// listed indexes in the main report, and any index not listed is skipped. Example: the
        /// seventh label (I = 6) sets FieldName6 in ReportDetailSexe. A missing object skips only
        /// that label, because the catch also advances I.
        /// </summary>
        private void FillFilters(ReportDocument etat, List<Reference> lstref)
        {
            int I = 0;
            TextObject _MyTextObject;
            foreach (Reference _Ref in lstref)
            {
                try
                {
                    _MyTextObject = null;
                    if (I == 0 || I == 1 || I == 2 || I == 3 || I == 4 || I == 5 || I == 7 || I == 8 || I == 9 || I == 10 || I == 12 || I == 13 || I == 14 || I == 15 || I == 20 || I == 21)
                    {
                        // Object names are built from the index, so the template must name its
                        // text objects FieldName0, FieldName1 and so on.
                        _MyTextObject = (TextObject)etat.ReportDefinition.ReportObjects["FieldName" + I.ToString()];
                    }
                    else if (I == 6)
                    {
                        _MyTextObject = (TextObject)etat.Subreports["ReportDetailSexe"].ReportDefinition.ReportObjects["FieldName" + I.ToString()];
                    }
                    else if (I == 11)
                    {
                        _MyTextObject = (TextObject)etat.Subreports["ReportDetailEvolution"].ReportDefinition.ReportObjects["FieldName" + I.ToString()];
                    }
                    else if (I == 16 || I == 17 || I == 18)
                    {
                        _MyTextObject = (TextObject)etat.Subreports["ReportDetailTratement"].ReportDefinition.ReportObjects["FieldName" + I.ToString()];
                    }
                    else if (I == 19)
                    {
                        _MyTextObject = (TextObject)etat.Subreports["EventReportDetailMaladie"].ReportDefinition.ReportObjects["FieldName" + I.ToString()];
                    }
                    else if (I == 22)
                    {
                        _MyTextObject = (TextObject)etat.Subreports["EventReportDetailEffet"].ReportDefinition.ReportObjects["FieldName" + I.ToString()];
                    }
                    if (_MyTextObject != null)
                    {
                        _MyTextObject.Text = _Ref.Label.ToString();
                    }
                    I += 1;
                }
                catch
                {
                    I += 1;
                }
            }
        }

        /// <summary>
        /// Calls ClearTemp for the current user, then returns the user name, "_", and the page
        /// title from two characters after its last ':'. Example: the title "Projects: Sheet" gives
        /// "Sheet". A title without ':' has LastIndexOf -1, so only its first character is dropped.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        #endregion Events

        #region Profil
        /// <summary>
        /// Typed view of the current profile; every Theme and Culture value read in this control
        /// comes from here, and `new` hides the base member.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }
        /// <summary>
        /// Typed access to the current application instance as the site's global class; `new` hides
        /// the base member.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)Context.ApplicationInstance;
            }
        }
        #endregion Profil
    }
}
