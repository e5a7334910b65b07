/*
 * Lets the user pick one of the current project's active patients and one of that patient's open
 * follow-ups, then opens that follow-up's form in a pop-up window. Every selection is kept in
 * session under keys starting with "E_", so it persists across postbacks. The patient list is
 * always filled before the visit list, because the visit query filters on PatientCode. The click
 * handler runs the follow-up query again, writes the chosen visit into session, and only then
 * queues the script that opens the window.
 */
using System;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Exceptional (unscheduled) data entry: a patient of the project chosen in the header, one of
    /// the patient's open visits, and the button that opens that visit's form
    /// (CallCenterExceptionalView.aspx). The form reads the chosen visit from the session keys
    /// FupExceptinalSelectedFormKey / ActionKey / FormLabel. Written for this build: the control
    /// existed in no form, only as a field of the CallCenterExceptional page.
    /// </summary>
    public class Modules_Projects_Controls_CallCenterExceptionalManagement : System.Web.UI.UserControl, IPartageVisibility
    {
        protected Anthem.Label LblPatient;
        protected Anthem.DropDownList DrpPatient;
        protected Anthem.Label LblForm;
        protected Anthem.DropDownList DrpForm;
        protected Anthem.ImageButton ImgBtnFormRequest;

        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

        /// <summary>
        /// A missing key gives "", so every property below returns an empty string instead of null,
        /// and checks such as PatientCode != "" depend on that.
        /// </summary>
        string Get(string key) { return Session[key] != null ? Session[key].ToString() : ""; }

        public string Mode { get { return Get("E_Mode"); } set { Session["E_Mode"] = value; } }
        public string ProjectCode { get { return Get("E_ProjectCode"); } set { Session["E_ProjectCode"] = value; } }
        public string PatientCode { get { return Get("E_PatientCode"); } set { Session["E_PatientCode"] = value; } }
        public string InterveningKey { get { return Get("E_InterveningKey"); } set { Session["E_InterveningKey"] = value; } }
        public string InterveningRole { get { return Get("E_InterveningRole"); } set { Session["E_InterveningRole"] = value; } }
        public string SectorCode { get { return Get("E_SectorCode"); } set { Session["E_SectorCode"] = value; } }
        public string StructCode { get { return Get("E_StructCode"); } set { Session["E_StructCode"] = value; } }
        public string FormCode { get { return Get("E_FormCode"); } set { Session["E_FormCode"] = value; } }
        public string ActionCode { get { return Get("E_ActionCode"); } set { Session["E_ActionCode"] = value; } }
        public string FollowupCode { get { return Get("E_FollowupCode"); } set { Session["E_FollowupCode"] = value; } }

        /// <summary>
        /// Exposes the control itself as the provider for the "FournisseurConsommateur" connection.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageVisibility IPartageVisibility()
        {
            return this;
        }

        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageProjectCode c)
        {
            // The lists are rebuilt only when the incoming project differs from the one stored in
            // session, so repeated calls for the same project leave the current selections alone.
            if (ProjectCode != c.ProjectCode)
            {
                ProjectCode = c.ProjectCode;
                FillDrpPatient();
                FillDrpForm();
            }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            // Labels and lists are built only on the first request; postbacks work with the lists
            // already built.
            if (!IsPostBack)
            {
                LblPatient.Text = Resources.Projects.LblPatient + " : ";
                LblForm.Text = Resources.Projects.LblFollowupLabel + " : ";
                FillDrpPatient();
                FillDrpForm();
            }
        }

        /// <summary>The project's active patients.</summary>
        private void FillDrpPatient()
        {
            DrpPatient.Items.Clear();
            foreach (Objects.Projects.Patient patient in BLL.ProjectManager.PatientList("Actif", ProjectCode, Profile.Culture))
                DrpPatient.Items.Add(new ListItem(patient.PatientCode + " " + patient.Name + " " + patient.FirstName, patient.PatientCode));
            // The patient stored in session stays selected only if that patient is still in the
            // new list; otherwise the drop-down's default selection is used.
            if (DrpPatient.Items.FindByValue(PatientCode) != null)
                DrpPatient.SelectedValue = PatientCode;
            // With no active patients, SelectedValue is "", so PatientCode becomes "" and
            // FillDrpForm then leaves the visit list empty.
            PatientCode = DrpPatient.SelectedValue;
            DrpPatient.UpdateAfterCallBack = true;
        }

        /// <summary>The patient's open visits (follow-ups of a form), whatever their date.</summary>
        private DataTable FollowUps()
        {
            // Asks for open follow-ups filtered only by this project and patient; every other
            // filter is left empty.
            return BLL.ProjectManager.FollowUpList("OPENEDFUP", 0, ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", PatientCode, "", "", "",
                DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "", "", "", "", "", "", 0, "", "", Profile.Culture);
        }

        private void FillDrpForm()
        {
            DrpForm.Items.Clear();
            if (PatientCode != "")
            {
                foreach (DataRow row in FollowUps().Rows)
                {
                    // Only rows with AssociateTreatmentCode "00" are listed, and the click handler
                    // applies the same test, so both see the same set of rows.
                    if (row["AssociateTreatmentCode"].ToString() == "00")
                        DrpForm.Items.Add(new ListItem(row["FollowupLabel"].ToString() + " " + Convert.ToDateTime(row["FollowupDate"]).ToShortDateString(), row["FormCode"].ToString()));
                }
            }
            // Saves the visit now shown as selected, or "" when the list is empty.
            FormCode = DrpForm.SelectedValue;
            DrpForm.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Changing the patient refreshes the visit list only; the patient list itself stays as it
        /// is.
        /// </summary>
        protected void DrpPatient_SelectedIndexChanged(object sender, EventArgs e)
        {
            PatientCode = DrpPatient.SelectedValue;
            FillDrpForm();
        }

        /// <summary>Opens the chosen visit's form, as the work list opens a due call's.</summary>
        protected void ImgBtnFormRequest_Click(object sender, ImageClickEventArgs e)
        {
            // The patient is read from the drop-down and the query runs again, so the row that
            // opens is taken from current data. When two visits share a FormCode, the first
            // matching row wins.
            PatientCode = DrpPatient.SelectedValue;
            foreach (DataRow row in FollowUps().Rows)
            {
                if (row["FormCode"].ToString() == DrpForm.SelectedValue && row["AssociateTreatmentCode"].ToString() == "00")
                {
                    FormCode = row["FormCode"].ToString();
                    ActionCode = row["ActionCode"].ToString();
                    // Written before the script is queued, so these values are already in session
                    // when the pop-up's request arrives.
                    Session["FupExceptinalSelectedFormKey"] = FormCode;
                    Session["FupExceptinalSelectedActionKey"] = ActionCode;
                    Session["FupExceptinalSelectedFormLabel"] = row["FollowupLabel"].ToString();
                    Session["IsFirstLoad"] = true;
                    Session["IsFormLoaded"] = true;
                    // Query values are URL-encoded. Session["SitePath"] must be set, or ToString
                    // throws.
                    Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + Session["SitePath"].ToString()
                        + "/Modules/Projects/WebUI/CallCenterExceptionalView.aspx?ProjectCode=" + HttpUtility.UrlEncode(ProjectCode)
                        + "&PatientCode=" + HttpUtility.UrlEncode(PatientCode)
                        + "&SourceKey=" + HttpUtility.UrlEncode(row["SourceKey"].ToString())
                        + "&DestinationKey=" + HttpUtility.UrlEncode(row["DestinationKey"].ToString())
                        + "\",'CallCenterExceptionalView','left=0,top=0,width=1013,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
                    // Stops at the first match. If no row matches, no window opens and the session
                    // stays unchanged.
                    return;
                }
            }
        }
    }
}
