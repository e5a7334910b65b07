/*
 * Records an offered quantity for one patient in a project. The quantity is booked either against
 * a follow-up entry listed in DrpQcm or, when the "00" item is selected, as an out-of-visit entry.
 * On first load the query-string values are copied into session-backed properties. The drop-down
 * is then filled, followed by the read-only quantity boxes and the date and status display.
 * FillDrpQcm must run before FillEdit and PosisitionnerCalendar, because both read
 * DrpQcm.SelectedValue. Saving checks the date, the quantity and the doctor responsibility,
 * inserts a QuotasPatient row, runs a batch treatment, logs an event and refreshes the display.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.SessionState;
using System.Drawing;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_PatientRectifQuotas : System.Web.UI.UserControl
    {
        /// <summary>
        /// Theme and Culture from this profile are passed to the calendar skin and to every BLL
        /// lookup below.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region properties

        /// <summary>
        /// Stored in session so the value survives postbacks; returns an empty string, never null,
        /// when the key is unset.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["E_ProjectCode"] != null)
                {
                    return Session["E_ProjectCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["E_ProjectCode"] = value;
            }

        }

        public string PatientCode
        {
            get
            {
                if (Session["E_PatientCode"] != null)
                {
                    return Session["E_PatientCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["E_PatientCode"] = value;
            }

        }

        /// <summary>
        /// Also written by DrpQcm_SelectedIndexChanged, so a later FillDrpQcm reselects the item
        /// the user last picked.
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["E_FormCode"] != null)
                {
                    return Session["E_FormCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["E_FormCode"] = value;
            }

        }

        /// <summary>
        /// Only compared with "Patient" at the end of a save, to decide whether to reload the
        /// opener window.
        /// </summary>
        public string Mode
        {
            get
            {
                if (Session["E_Mode"] != null)
                {
                    return Session["E_Mode"].ToString();
                }
                return "";
            }
            set
            {
                Session["E_Mode"] = value;
            }
        }
        #endregion

        #region events
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, so the detail label is reset each time.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White;
            AddSabierToControls();
            if (!IsPostBack)
            {
                Objects.Commun.Commun.TextBoxNumerique(TxtOfferedQuantityOutOfVisite);
                Objects.Commun.Commun.ApplySkinToCalendar(DTPOfferedQuantityOutOfVisiteDate, Profile.Theme, Profile.Culture);
                // Blocks keypresses in the browser once the comment holds 250 characters.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                
                InitilizationGlobalization();
                // Only parameters present in the query string overwrite session, so absent ones
                // keep whatever the session already held.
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
                if (Request.QueryString["FormCode"] != null)
                {
                    FormCode = Request.QueryString["FormCode"].ToString();
                }

                // The list is filled before FillEdit and PosisitionnerCalendar because both depend
                // on its selected value.
                FillDrpQcm();
                // Session["PatientCurrentIndex"] must hold a boxed int, otherwise this unboxing
                // cast throws.
                FillEdit((int)Session["PatientCurrentIndex"]);
                TxtOfferedQuantityOutOfVisite.Focus();
                 
                PosisitionnerCalendar();
                
                // Quantity entry and saving stay disabled until chkFlag is checked.
                TxtOfferedQuantityOutOfVisite.Enabled = chkFlag.Checked;
                ImgBtnSave.Enabled = chkFlag.Checked;
            }
            // Runs on every request because ListItem attributes are not kept in view state; item 0
            // is the "00" out-of-visit entry added by FillDrpQcm.
            if (DrpQcm.Items.Count > 0)
            {
                DrpQcm.Items[0].Attributes.Add("style", "color:'#38ABE8' ");
            }
        }
        #endregion
        #region globalization
        private void InitilizationGlobalization()
        {
            LblLastPrescriptionQuantity.Text = Resources.Projects.LbLastPrescriptionQuantity;
            LblTotalPrescriptionQuantity.Text = Resources.Projects.LblTotalPrescriptionQuantity;
            LblTotalOfferedQuantity.Text = Resources.Projects.LblTotalOffredQuantity;
            LblOfferedQuantityOutOfVisiteDate.Text = Resources.Projects.LbOffredQuantityOutOfVisiteDate;
            LblComment.Text = Resources.Projects.LblComment;
            LblQcm.Text = Resources.Projects.LblVisite;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
        }
        #endregion

        #region user Defined functions
        /// <summary>
        /// Applies AddSurvol to both image buttons on every load.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);            
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }
        /// <summary>
        /// Loads the patient and then the patient's project, filling fields only when both come
        /// back with non-empty codes.
        /// </summary>
        private void FillEdit(int index)
        {
            Objects.Projects.Patient patient = new Objects.Projects.Patient();
            patient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
            if (!string.IsNullOrEmpty(patient.PatientCode))
            {
                Objects.Projects.Project project = new Objects.Projects.Project();
                project = BLL.ProjectManager.ProjectsGet("ProjectCode", patient.ProjectCode, "", Profile.Culture);
                if (!string.IsNullOrEmpty(project.ProjectCode))
                {
                    LblOfferedQuantityOutOfVisite.Text = Resources.Projects.LbOffredQuantityOutOfVisite + " " + project.FormatProductLabel;

                    int totalUnit = 0;
                    // Integer division truncates: 90 with a capacity of 30 gives 3, and 100 also
                    // gives 3. A capacity of 0 leaves totalUnit at 0 instead of dividing by zero.
                    if (project.UnitCapacity != 0)
                    {
                        totalUnit = patient.TotalPrescriptionQuantity / project.UnitCapacity;
                    }

                    TxtLastPrescriptionQuantity.Text = patient.LastPrescriptionQuantity + " " + project.ProportioningUnitLabel + " " + Resources.Projects.LbLastPrescriptionQuantityBy;
                    TxtTotalPrescriptionQuantity.Text = patient.TotalPrescriptionQuantity + " " + project.ProportioningUnitLabel + ": " + totalUnit + " " + project.FormatProductLabel;
                    // Type "2" shows the total stored on the patient. Type "1" sums quotas through
                    // the "SumQuotasPatientCode" query and prefills the quantity box from the
                    // action of the selected drop-down item. Other type codes leave both boxes
                    // untouched.
                    if (project.ProportioningTypeCode == "2")
                    {
                        TxtTotalOfferedQuantity.Text = patient.TotalOfferedQuantity.ToString() + " " + project.FormatProductLabel;
                    }
                    else if (project.ProportioningTypeCode == "1")
                    {
                        Objects.Projects.ActionBelvonia belvonia = new Objects.Projects.ActionBelvonia();
                        Objects.Projects.QuotasPatient quotasPatient = new Objects.Projects.QuotasPatient();
                        quotasPatient = BLL.ProjectManager.QuotasPatientGet("SumQuotasPatientCode", ProjectCode, PatientCode, "", "", DateTime.Now, Profile.Culture);
                        belvonia = BLL.ProjectManager.ActionGet("FormCode", ProjectCode, DrpQcm.SelectedValue, Profile.Culture);
                        TxtOfferedQuantityOutOfVisite.Text = belvonia.EchantillonFlagCode;
                        TxtTotalOfferedQuantity.Text = quotasPatient.OfferedQuantity.ToString() + " " + project.FormatProductLabel;
                    }
                    
                }
            }
        }

        #endregion

        #region events

        /// <summary>
        /// Writes a script that closes the browser window; the page still renders after it.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            DateTime quotasPatientDate = DTPOfferedQuantityOutOfVisiteDate.DateValue;
            // The picker date is round-tripped through its short date string and checked with
            // IsDate; on failure the save stops silently.
            if (!Objects.Commun.Commun.IsDate(quotasPatientDate.ToShortDateString()))
                return;

            int quotasPatient;
            // TryParse leaves 0 for empty or non-numeric text, so "", "abc", "0" and "-5" all end
            // the save without a message.
            int.TryParse(TxtOfferedQuantityOutOfVisite.Text, out quotasPatient);
            if (quotasPatient <= 0)
                return;

            Objects.Projects.PatientResponsibilitie patientResponsibilitie = new Objects.Projects.PatientResponsibilitie();
            // Looks up the responsibility covering the chosen date. An empty DoctorKey means no
            // doctor covered the patient then, and an alert with "#1" replaced by the date stops
            // the save.
            patientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, PatientCode, DTPOfferedQuantityOutOfVisiteDate.DateValue, Profile.Culture);
            if (string.IsNullOrEmpty(patientResponsibilitie.DoctorKey))
            {
                BLL.MessageManager.AlertMsgPost(Resources.Messages.LblPatientHaventPrisenEnChargeInThisDate.Replace("#1", DTPOfferedQuantityOutOfVisiteDate.DateValue.ToShortDateString()));
                return;
            }

            // Only one out-of-visit record is allowed per date: a match from "QuotasHorsVisite"
            // blocks the save with an alert.
            if (DrpQcm.SelectedValue == "00")
            {
                Objects.Projects.QuotasPatient quotasPatientTemp = new Objects.Projects.QuotasPatient();
                quotasPatientTemp = BLL.ProjectManager.QuotasPatientGet("QuotasHorsVisite", ProjectCode, PatientCode, "", "", DTPOfferedQuantityOutOfVisiteDate.DateValue, Profile.Culture);
                if (!string.IsNullOrEmpty(quotasPatientTemp.PatientCode))
                {
                    BLL.MessageManager.AlertMsgPost(Resources.Projects.LblPatientHaveQuotasOutOfVisit.Replace("#1", DTPOfferedQuantityOutOfVisiteDate.DateValue.ToShortDateString()));
                    return;
                }
            }

            if (DrpQcm.SelectedValue != "00")
            {
                Objects.Projects.FollowUp qcm = new Objects.Projects.FollowUp();
                // Uses the FormCode property, not DrpQcm.SelectedValue. The two agree when
                // FillDrpQcm selected FormCode or when DrpQcm_SelectedIndexChanged stored the
                // selection.
                qcm = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);
                if (!string.IsNullOrEmpty(qcm.ActionCode))
                {
                    // The quantity is already known to be positive here, so only status "01"
                    // decides whether the follow-up is flagged "1" before the insert.
                    if (quotasPatient > 0 && qcm.FollowupStatusCode == "01")
                    {
                        qcm.EchantillonFlagCode = "1";
                        BLL.ProjectManager.FollowUpUpdate("Update", qcm);                        
                    }
                }
            }
           
                // For out-of-visit rows FormCode stays empty and IsOutVisiteFlagCode is "1".
                // Otherwise FormCode is the selected item and the flag is "0". All audit fields
                // use the current user and DateTime.Now.
                Objects.Projects.QuotasPatient quotasPatientInsert = new Objects.Projects.QuotasPatient();
                quotasPatientInsert.ProjectCode = ProjectCode;
                quotasPatientInsert.PatientCode = PatientCode;
                quotasPatientInsert.DoctorKey = patientResponsibilitie.DoctorKey;
                quotasPatientInsert.FormCode = "";
                if (DrpQcm.SelectedValue != "00")
                {
                    quotasPatientInsert.FormCode = DrpQcm.SelectedValue;
                }
                quotasPatientInsert.QuotasDate = DTPOfferedQuantityOutOfVisiteDate.DateValue;
                quotasPatientInsert.OfferedQuantity = quotasPatient;
                quotasPatientInsert.Comment = TxtComment.Text;
                quotasPatientInsert.IsOutVisiteFlagCode = "0";
                if (DrpQcm.SelectedValue == "00")
                {
                    quotasPatientInsert.IsOutVisiteFlagCode = "1";
                }
                quotasPatientInsert.CreatedDate = DateTime.Now;
                quotasPatientInsert.CreatedBy = Page.User.Identity.Name;
                quotasPatientInsert.ModifiedDate = DateTime.Now;
                quotasPatientInsert.ModifiedBy = Page.User.Identity.Name;
                quotasPatientInsert.LastUpdate = DateTime.Now;

                BLL.ProjectManager.QuotasPatientInsert("Insert", quotasPatientInsert);


                Objects.Projects.Project project = new Objects.Projects.Project();
                project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                // Proportioning types "3" and "1" run batch "05"; any other type, "2" included,
                // runs "02". The DoctorKey found above is passed along.
                if (project.ProportioningTypeCode == "3" || project.ProportioningTypeCode == "1")
                {
                    BLL.ProjectManager.BatchTreatment("05", ProjectCode, PatientCode, "", DateTime.Now, patientResponsibilitie.DoctorKey, Page.User.Identity.Name);
                }
                else
                {
                    BLL.ProjectManager.BatchTreatment("02", ProjectCode, PatientCode, "", DateTime.Now, patientResponsibilitie.DoctorKey, Page.User.Identity.Name);
                }

                // Event code "7" marks an out-of-visit entry and "12" a visit entry. The detail is
                // "PatientCode|quantity", so patient P01 with quantity 4 gives "P01|4".
                if (DrpQcm.SelectedValue == "00")
                {
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "7", "", "",
                        "5", PatientCode, PatientCode + "|" + quotasPatient,
                        quotasPatient.ToString(),
                        Page.User.Identity.Name, DTPOfferedQuantityOutOfVisiteDate.DateValue);
                }
                else
                {
                    BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "12", "", "",
                        "5", PatientCode, PatientCode + "|" + quotasPatient,
                        quotasPatient.ToString(),
                        Page.User.Identity.Name, DTPOfferedQuantityOutOfVisiteDate.DateValue);
                }
            // The success alert is posted before the display is refreshed.
            BLL.MessageManager.AlertMsgPost(Resources.Messages.LblQuotasPatientSucces);

            // Type "2" recomputes the boxes inline as FillEdit does and prefills the quantity with
            // NextOfferedQuantity. Type "1" calls FillEdit and then clears the quantity box.
            Objects.Projects.Patient patient = new Objects.Projects.Patient();
            patient = BLL.ProjectManager.PatientGet("PatientCode", ProjectCode, PatientCode, Profile.Culture);
            if (!string.IsNullOrEmpty(patient.PatientCode))
            {
                Objects.Projects.Project patientProject = new Objects.Projects.Project();
                patientProject = BLL.ProjectManager.ProjectsGet("ProjectCode", patient.ProjectCode, "", Profile.Culture);
                if (!string.IsNullOrEmpty(patientProject.ProjectCode))
                {

                    if (patientProject.ProportioningTypeCode == "2")
                    {
                        LblOfferedQuantityOutOfVisite.Text = Resources.Projects.LbOffredQuantityOutOfVisite + " " + patientProject.FormatProductLabel;

                        int totalUnit = 0;
                        if (patientProject.UnitCapacity != 0)
                        {
                            totalUnit = patient.TotalPrescriptionQuantity / patientProject.UnitCapacity;
                        }

                        TxtLastPrescriptionQuantity.Text = patient.LastPrescriptionQuantity + " " + patientProject.ProportioningUnitLabel + " " + Resources.Projects.LbLastPrescriptionQuantityBy;
                        TxtTotalPrescriptionQuantity.Text = patient.TotalPrescriptionQuantity + " " + patientProject.ProportioningUnitLabel + ": " + totalUnit + " " + patientProject.FormatProductLabel;
                        TxtTotalOfferedQuantity.Text = patient.TotalOfferedQuantity.ToString() + " " + patientProject.FormatProductLabel;
                        TxtOfferedQuantityOutOfVisite.Text = patient.NextOfferedQuantity.ToString();
                    }
                    else if (patientProject.ProportioningTypeCode == "1")
                    {
                        FillEdit((int)Session["PatientCurrentIndex"]);
                        TxtOfferedQuantityOutOfVisite.Text = "";
                    }
                }
            }
            // The list is rebuilt from the server after the insert, then the date and status are
            // recomputed for whatever item ends up selected.
            FillDrpQcm();       
            PosisitionnerCalendar();
            // Unchecking the flag disables entry and saving again, so a further save needs a new
            // check.
            chkFlag.Checked = false;
            TxtOfferedQuantityOutOfVisite.Enabled = chkFlag.Checked;
            ImgBtnSave.Enabled = chkFlag.Checked;
            if (Mode == "Patient")
            {
                // Reassigning the opener's location reloads the window that opened this one.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        /// <summary>
        /// The project's proportioning type picks the query name. Any other type leaves the DataSet
        /// without tables, so the list holds only the "00" item.
        /// </summary>
        private void FillDrpQcm()
        {
            Objects.Projects.Project project = new Objects.Projects.Project();
            project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            DataSet dsQcm = new DataSet();
            if (project.ProportioningTypeCode == "2")
            {
                dsQcm = BLL.ProjectManager.FollowUpList("VisiteSansQuotas", 0, ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", PatientCode, "", "", "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "", "", "", "", "", "", 0, "", "");

            }
            else if (project.ProportioningTypeCode == "1")
            {
                dsQcm = BLL.ProjectManager.FollowUpList("VisiteAvecQuotas", 0, ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", PatientCode, "", "", "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "", "", "", "", "", "", 0, "", "");

            }
            DrpQcm.Items.Clear();
            // The out-of-visit entry is always first with value "00", which the save and calendar
            // logic test for.
            DrpQcm.Items.Add(new ListItem(Resources.Projects.LblIsOutVisiteFlagCode, "00"));
            if (dsQcm.Tables.Count > 0)
            {
                foreach (DataRow dr in dsQcm.Tables[0].Rows)
                {
                    DrpQcm.Items.Add(new ListItem(dr["FollowupLabel"].ToString(), dr["FormCode"].ToString()));
                }
            }
            // If FormCode is not among the items, the selection stays on the first item, "00".
            if (DrpQcm.Items.FindByValue(FormCode) != null)
            {
                DrpQcm.SelectedValue = FormCode;
            }
            // Marks the Anthem drop-down to be rendered again in the callback response.
            DrpQcm.UpdateAfterCallBack = true;
        }
        #endregion
        protected void DrpQcm_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Storing the selection in session lets a later save and a later FillDrpQcm use the
            // same form code.
            FormCode = DrpQcm.SelectedValue;
            PosisitionnerCalendar();
        }

        /// <summary>
        /// For a visit item, the date is locked to that follow-up's date and the status label is
        /// coloured by status. For "00" the date becomes editable, resets to today and the status
        /// is cleared.
        /// </summary>
        private void PosisitionnerCalendar()
        {
            if (DrpQcm.SelectedValue != "00")
            {
                Objects.Projects.FollowUp qcm = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, DrpQcm.SelectedValue, PatientCode, "00", Profile.Culture);
                Objects.Projects.FollowUp qcmNext = BLL.ProjectManager.FollowUpGet("NextVisite", ProjectCode, "", PatientCode, "00", Profile.Culture);

                DTPOfferedQuantityOutOfVisiteDate.Enabled = false;
                DTPOfferedQuantityOutOfVisiteDate.DateValue = qcm.FollowupDate;

                LblFormStatus.Text = qcm.FollowupStatus;
                // Branch order matters: status "01" wins first. Status "00" is shown as plain
                // status only when it is not the next visit. Otherwise, if the next visit has
                // status "00" and is this same form, the text is replaced by the next-visit label.
                // When no branch matches, the label keeps its previous colour.
                if (qcm.FollowupStatusCode == "01")
                {
                    LblFormStatus.ForeColor = Color.FromName("#ffb100");
                }
                else if (qcm.FollowupStatusCode == "00" && qcm.FormCode != qcmNext.FormCode)
                {
                    LblFormStatus.ForeColor = Color.FromName("#afd77c");
                }
                 else if (qcmNext.FollowupStatusCode == "00" && qcm.FormCode == qcmNext.FormCode)
                {
                    LblFormStatus.Text = Resources.Projects.LblNextVisited;
                    LblFormStatus.ForeColor = Color.FromName("#D6A34D");
                }
            }
            else
            {
                LblFormStatus.Text = "";
                DTPOfferedQuantityOutOfVisiteDate.Enabled = true;
                DTPOfferedQuantityOutOfVisiteDate.DateValue = DateTime.Now;
            }
            
         }

        /// <summary>
        /// Keeps the quantity box and save button enabled exactly while the checkbox is checked.
        /// </summary>
        protected void chkFlag_CheckedChanged(object sender, EventArgs e)
        {
            TxtOfferedQuantityOutOfVisite.Enabled = chkFlag.Checked;
            ImgBtnSave.Enabled = chkFlag.Checked;
        }
    }
}
