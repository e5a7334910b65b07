/*
 * Cancels a patient follow-up from a popup window. On the first load, the follow-up, project and
 * patient codes are copied from the query string into session-backed properties, so that later
 * postbacks can still read them. Clicking save loads the follow-up and checks that a patient
 * responsibility with a doctor key covers the follow-up date. If it does, the follow-up status
 * changes, the form data is deleted, a batch treatment runs, two events are logged and an
 * end-of-program update runs. If it does not, an alert is shown; either way the opener page is
 * reloaded. Clicking cancel only closes the window.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Web.Configuration;
using BLL;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_FollowUpCancellaton : System.Web.UI.UserControl
    {
        #region Properties
        protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)Context.Profile;
            }
        }
        protected new ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)(Context.ApplicationInstance);
            }
        }
        /// <summary>
        /// Stored under the session key CA_PatientCode so the value outlives postbacks, and returns
        /// an empty string when nothing is stored. ProjectCode and FollowupCode below follow the
        /// same pattern with their own keys.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["CA_PatientCode"] != null)
                {
                    return Session["CA_PatientCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["CA_PatientCode"] = value;
            }
        }
        public string ProjectCode
        {
            get
            {
                if (Session["CA_ProjectCode"] != null)
                {
                    return Session["CA_ProjectCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["CA_ProjectCode"] = value;
            }
        }
        public string FollowupCode
        {
            get
            {
                if (Session["CA_FollowupCode"] != null)
                {
                    return Session["CA_FollowupCode"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set
            {
                Session["CA_FollowupCode"] = value;
            }
        }
        #endregion Properties

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            // Set on every request, including postbacks. Everything inside the IsPostBack check
            // below runs only on the first load.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            if (!Page.IsPostBack)
            {
                // Returning false from the keypress handler drops the key once the text already
                // holds 250 characters.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                // Each code is replaced only when its parameter is present, so a missing parameter
                // leaves whatever the session already held.
                if (Request.QueryString["FollowupCode"] != null)
                {
                    this.FollowupCode = Request.QueryString["FollowupCode"].ToString();
                }
                if (Request.QueryString["ProjectCode"] != null)
                {
                    this.ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                if (Request.QueryString["PatientCode"] != null)
                {
                    this.PatientCode = Request.QueryString["PatientCode"].ToString();
                }
                // The patient code comes from the query string or the session, so it is
                // HTML-encoded before being shown.
                LblDataPatient.Text = HttpUtility.HtmlEncode(this.PatientCode);
                // init globalisation
                InitializationGlobalisation();
                TxtComment.Focus();
            }
        }
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
        }
        #region InitializeGlobalisation
        private void InitializationGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblComment.Text = Resources.Projects.LblSubject;
            LblPatient.Text = Resources.Projects.LblPatient;
        }
        #endregion InitializeGlobalisation

        #region ImgBtn Events
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // The opener reload script is written after FollowUpsManagmentCancel returns, both
            // when the cancellation ran and when only the alert was raised.
            if (Page.IsValid)
            {
                FollowUpsManagmentCancel();
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        #endregion
        #region Methode
        /// <summary>
        /// Everything depends on patientResp.DoctorKey: when it is empty, nothing is changed and
        /// only the alert is posted.
        /// </summary>
        private void FollowUpsManagmentCancel()
        {
            FollowUp followup = new FollowUp();
            followup = ProjectManager.FollowUpGet("FollowupCode", ProjectCode, FollowupCode, "", "", Profile.Culture);
            PatientResponsibilitie patientResp = new PatientResponsibilitie();
            // "BetweenPeriod" with the follow-up date looks up the responsibility in effect on
            // that date for this project and patient.
            patientResp = ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, followup.FollowupDate, Profile.Culture);
            if (string.IsNullOrEmpty(patientResp.DoctorKey) == false)
            {
                followup.ModifiedBy = this.Page.User.Identity.Name;
                followup.ModifiedDate = DateTime.Now;
                followup.LastUpdate = DateTime.Now;
                followup.FollowupStatusCode = "02";
                ProjectManager.FollowUpUpdate("Status", followup);
                FormDataHeader formDataHeader = new FormDataHeader();
                ((FormHeader)formDataHeader).ProjectCode = followup.ProjectCode;
                formDataHeader.PatientCode = followup.PatientCode;
                ((FormHeader)formDataHeader).FormCode = followup.FormCode;
                ProjectManager.FormDataHeadersDelete("AllFormdata", formDataHeader);
                Project project = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                // When ProportioningTypeCode is "3" or "1", BatchTreatment receives "05"; any
                // other value, including null, takes the "02" branch.
                if (project.ProportioningTypeCode == "3" || project.ProportioningTypeCode == "1")
                {
                    ProjectManager.BatchTreatment("05", ProjectCode, PatientCode, "", DateTime.Now, patientResp.DoctorKey, this.Page.User.Identity.Name);
                }
                else
                {
                    ProjectManager.BatchTreatment("02", ProjectCode, PatientCode, "", DateTime.Now, patientResp.DoctorKey, this.Page.User.Identity.Name);
                }

                // The event key joins the codes with pipes; for example, project P1, patient PA7
                // and form F3 give "P1|PA7|F3". The user's comment from TxtComment is stored with
                // this event.
                ProjectManager.EventsInsertAuto("PATIENT", followup.ProjectCode, "2", "", "", "5", followup.PatientCode, (followup.ProjectCode + "|" + followup.PatientCode + "|" + followup.FormCode), TxtComment.Text, this.Page.User.Identity.Name, followup.FollowupDate);
                ProjectManager.FollowUpsManagment("UpdateEndOfProgramPatient", this.ProjectCode, "", followup.PatientCode);
                // This second event's key leaves out the form code, for example "P1|PA7", and
                // carries no comment text.
                ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "13", "", "", "5", followup.PatientCode, (ProjectCode + "|" + followup.PatientCode), "", this.Page.User.Identity.Name, followup.FollowupDate);
            }
            else
            {
                // "#1" in the message is replaced by the follow-up date in short date form, using
                // the thread's current culture.
                MessageManager.AlertMsgPost(Resources.Messages.LblPatientHaventPrisenEnChargeInThisDate.Replace("#1", followup.FollowupDate.ToShortDateString()));
            }
        }
        /// <summary>
        /// Closes the popup without saving anything and without reloading the opener.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }
        #endregion
    }
}
