/*
 * Lets a user move a single follow-up visit to a later date, or shift it together with the
 * patient's later visits, from a popup window. Page_Load copies the project and follow-up codes
 * from the query string into session, so they survive postbacks, and then FillEdit shows the
 * stored date. On save, ImgBtnSave_Click reloads the follow-up and checks that the new date is
 * later. It also checks that the patient has a responsible doctor on that date and, in single
 * mode, that the new date comes before the next visit. Only then does it write the shift, log
 * events and run batch treatment through BLL.ProjectManager. When RetardNumber reaches the
 * threshold from parameter "05", the single-shift path also changes status, deletes form data and
 * closes the window.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;



namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_FollowUpShift : System.Web.UI.UserControl
    {
       
        #region "Properties"
        /// <summary>
        /// Project code kept in session under "SH_ProjectCode". The getter returns an empty string
        /// rather than null when nothing is stored, so callers can test it with IsNullOrEmpty.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["SH_ProjectCode"] != null)
                {
                    return Session["SH_ProjectCode"].ToString();
                }
                else
                    return "";
            }
            set { Session["SH_ProjectCode"] = value; }
        }

        /// <summary>
        /// Follow-up code kept in session under "SH_FollowupCode". When it is empty, both FillEdit
        /// and the save handler do nothing.
        /// </summary>
        public string FollowupCode
        {
            get
            {
                if (Session["SH_FollowupCode"] != null)
                {
                    return Session["SH_FollowupCode"].ToString();
                }
                else
                    return "";
            }
            set { Session["SH_FollowupCode"] = value; }
        }
        #endregion

        #region "Events"
  
        /// <summary>
        /// Runs on every request. Hover effects and the detail label are reset each time, while the
        /// query string is read and the form filled only on first load, so a postback keeps the
        /// user's edited date and comment.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            this.AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;

            if (!this.Page.IsPostBack)
            {
                // The session value is overwritten only when the parameter is present; otherwise
                // the code stored by an earlier request of the same session stays in use.
                if (this.Request.QueryString["FollowupCode"] != null)
                {
                    FollowupCode = this.Request.QueryString["FollowupCode"].ToString();
                
                }

                if (this.Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = this.Request.QueryString["ProjectCode"].ToString();
                }
                // Client-side cap: keypresses in the comment box are refused once it holds 250
                // characters.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                this.InitializationGlobalisation();
               
                // Must come after the query string reads, because FillEdit takes its codes from
                // session.
                this.FillEdit();
                
                DTPShiftingDate.Focus();
                // The calendar skin follows the user's profile theme and culture.
                Objects.Commun.Commun.ApplySkinToCalendar(DTPShiftingDate, Profile.Theme, Profile.Culture);
            }
        }

        /// <summary>
        /// Ajoute un survol (surbrillance) a tous les boutons
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
             
        }
        /// <summary>
        /// Sets captions and tooltips from resource files, so the text follows the current culture.
        /// </summary>
        private void InitializationGlobalisation()
        {
            ChkChiftAll.Text = Resources.Projects.LblshiftAllFollowup;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblActualDate.Text = Resources.Projects.LblLCurrentFollowupDate + ": ";
            LblShiftingDate.Text = Resources.Projects.LblShiftingFollowupDate;
            LblComment.Text = Resources.Projects.LblShiftingObject;
        }
        #endregion

        #region "Methods"
        /// <summary>
        /// Loads the follow-up named by the session codes and shows its date both as the read-only
        /// current date and as the picker's starting value. Parameter "05" is read as an integer.
        /// When RetardNumber is at or above that value minus one, the session key "IsFormLoaded" is
        /// set false and the denied-shifting alert is posted. Example: with the parameter at 3, a
        /// RetardNumber of 2 triggers the alert because 2 &gt;= 2, while 1 does not.
        /// </summary>
        private void FillEdit()
        {
            if (!string.IsNullOrEmpty(FollowupCode))
            {
                Objects.Projects.FollowUp followUp = new Objects.Projects.FollowUp();

                followUp = BLL.ProjectManager.FollowUpGet("FollowupCode", ProjectCode,FollowupCode

                ,"","", Profile.Culture);

                LblActualDateData.Text = followUp.FollowupDate.ToShortDateString();
                DTPShiftingDate.DateValue = followUp.FollowupDate;
                TxtComment.Text = "";
                int parDuree= Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "05").Value);
                if (followUp.RetardNumber >= parDuree-1)
                {
                    Session["IsFormLoaded"] = false;
                    BLL.MessageManager.AlertPost("MsgDeniedShiftingFollowUp");
                      
                }
            }

          
        }
        #endregion

        #region "ImageButtons"
        /// <summary>
        /// A chain of guards runs first. A failing check posts an alert, or simply stops, before
        /// anything is written. Only the passing path updates the follow-up, logs events and
        /// refreshes the opener.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                // Guards the later Convert.ToDateTime calls on TextValue, which parse the same
                // text several times.
                if (Objects.Commun.Commun.IsDate(DTPShiftingDate.TextValue))
                {
                    if (!String.IsNullOrEmpty(FollowupCode))
                    {
                        Objects.Projects.FollowUp followUp = new Objects.Projects.FollowUp();

                        // The follow-up is re-read from the data layer, so the comparisons below
                        // use the stored date rather than what the page showed.
                        followUp = BLL.ProjectManager.FollowUpGet("FollowupCode", ProjectCode,

                        FollowupCode, "", "", Profile.Culture);
                        // Without a patient code the shift cannot be tied to a patient, so the
                        // handler stops without a message.
                        if (string.IsNullOrEmpty(followUp.PatientCode)) return;

                        // The new date must be strictly later than the current one. Picking the
                        // same day is rejected, while the next day passes.
                        if (Convert.ToDateTime(DTPShiftingDate.TextValue) <= followUp.FollowupDate)
                        {
                           
                               BLL.MessageManager.AlertPost("MsgMustSelectValideShiftingDate");
                               return;
                           
                        }

						// Question and choice codes are cleared and the audit fields are stamped
						// before the updates below. CreatedBy and CreatedDate are overwritten as
						// well.
						followUp.QuestionCode = "";
						followUp.ChoiceCode = "";
                        followUp.CreatedBy = this.Page.User.Identity.Name;
                        followUp.ModifiedBy = Page.User.Identity.Name;
                        followUp.CreatedDate = DateTime.Now;
						followUp.ModifiedDate = DateTime.Now;
						followUp.LastUpdate = DateTime.Now;
						
						Objects.Projects.PatientResponsibilitie patientResponsibilitie = new Objects.Projects.PatientResponsibilitie();

						// Finds the patient's responsibility record covering the new date. Its
						// DoctorKey is later passed to BatchTreatment in both modes.
						patientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode,

                        followUp.PatientCode, Convert.ToDateTime(DTPShiftingDate.TextValue), Profile.Culture);
						
						// With no doctor for that date, the message has "#1" replaced by the
						// chosen date text and nothing is saved.
						if (string.IsNullOrEmpty(patientResponsibilitie.DoctorKey))
						{
							BLL.MessageManager.AlertMsgPost(
								Resources.Messages.LblPatientHaventPrisenEnChargeInThisDate.Replace("#1",
                                DTPShiftingDate.TextValue));
							return;
						}
                        //mode choix suivant

                        if (!ChkChiftAll.Checked)
                        {

                            DataTable table = new DataTable();
                            // Single mode: fetches the patient's next follow-up after this one.
                            // Only the first row is checked.
                            table = BLL.ProjectManager.FollowUpList("NextVisiteAfterThis", 1,
                                followUp.ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", followUp.PatientCode, "", ""
                               , "", followUp.FollowupDate, followUp.FollowupDate, followUp.FollowupDate, "00", "", "", "", "",
                                "", "", "", "", 0, "", "", Profile.Culture);
                            // The shift must land before the next visit. If the next one falls on
                            // or before the new date, the shift is rejected. Example: with the
                            // next visit on day 20, a new date of day 20 fails and day 19 passes.
                            if (table.Rows.Count >0 && Convert.ToDateTime(table.Rows[0]["FollowupDate"].ToString()) <=
                                Convert.ToDateTime(DTPShiftingDate.TextValue))
                            {

                                BLL.MessageManager.AlertPost("MsgMustSelectValideShiftingDate");
                                return;

                            }
                            // The original date is kept for the events logged below, because
                            // FollowupDate is overwritten next.
                            DateTime okdate =followUp.FollowupDate;
                            followUp.FollowupDate = Convert.ToDateTime(DTPShiftingDate.TextValue);


                            // The shift is saved before the threshold check, so it stays saved
                            // even when the branch below runs.
                            BLL.ProjectManager.FollowUpUpdate("Shifting", followUp);


                            // Same threshold rule as in FillEdit, applied to the RetardNumber
                            // loaded before this save.
                            int parDuree = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "05").Value);
                            if (followUp.RetardNumber >= parDuree-1)
                            {
                                // Sets and saves status "02". It then logs event "1" with the
                                // original date, deletes all form data for this patient's form,
                                // runs batch treatment, calls "UpdateEndOfProgramPatient" and logs
                                // event "13" with the new date.
                                followUp.FollowupStatusCode = "02";
                                BLL.ProjectManager.FollowUpUpdate("Status", followUp);


                                BLL.ProjectManager.EventsInsertAuto("PATIENT", followUp.ProjectCode, "1", "", "",
                                 "5", followUp.PatientCode, followUp.ProjectCode + "|" + followUp.PatientCode + "|"
                                   + followUp.FormCode, "", this.Page.User.Identity.Name, okdate);

                                Objects.Projects.FormDataHeader formDataHeader = new Objects.Projects.FormDataHeader();

                                formDataHeader.ProjectCode = followUp.ProjectCode;
                                formDataHeader.PatientCode = followUp.PatientCode;
                                formDataHeader.FormCode = followUp.FormCode;
                                BLL.ProjectManager.FormDataHeadersDelete("AllFormdata", formDataHeader);
                                Objects.Projects.Project project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode,
                                "", Profile.Culture);
                                // The batch code depends on the project's proportioning type: "05"
                                // for types "3" and "1", otherwise "02". The shift-all branch
                                // makes the same choice.
                                if (project.ProportioningTypeCode == "3" || project.ProportioningTypeCode == "1")
                                {
                                    BLL.ProjectManager.BatchTreatment("05", followUp.ProjectCode,
                                    followUp.PatientCode, "", DateTime.Now, patientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);

                                }
                                else
                                {
                                    BLL.ProjectManager.BatchTreatment("02", followUp.ProjectCode,
                                   followUp.PatientCode, "", DateTime.Now, patientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                                }

                                BLL.ProjectManager.FollowUpsManagment("UpdateEndOfProgramPatient", ProjectCode, "", followUp.PatientCode);

                                BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "13", "", "", "5",
                                 followUp.PatientCode, ProjectCode + "|"
                                   + followUp.PatientCode, "", this.Page.User.Identity.Name, followUp.FollowupDate);

                                // The script closes the popup and reloads the opener. The return
                                // skips the normal status update and the FillEdit refresh below.
                                this.Response.Write("<body><script>window.close();</script></body>");
                                this.Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");



                                return;
                                
                            }
                            // Normal single path: saves the status the loaded follow-up already
                            // had, then logs event "0" with the user's comment and the original
                            // date.
                            BLL.ProjectManager.FollowUpUpdate("Status", followUp);
                            BLL.ProjectManager.EventsInsertAuto("PATIENT", followUp.ProjectCode, "0", "", "",
                            "5", followUp.PatientCode, followUp.ProjectCode + "|" + followUp.PatientCode + "|"
                               + followUp.FormCode, TxtComment.Text, this.Page.User.Identity.Name, okdate);

                        }
                        else
                        {
                            // Shift-all mode: the patient's follow-ups are listed before the
                            // update, so the dates in these rows are pre-shift values.
                            DataTable table = new DataTable();
                            table = BLL.ProjectManager.FollowUpList("FollowuPatient", 0,
                                ProjectCode, "", "", "", "", "", "", "", "", "", "", "", "", followUp.PatientCode, "", ""
                                , "", DateTime.Now, DateTime.Now, DateTime.Now, "00", "", "", "00", "",
                                 "", "", "", "", 0, "", "", Profile.Culture);

                            // The old date is kept in InitialFollowupDate, so the
                            // "ShiftingAllNext" update receives both the old date and the new one.
                            followUp.InitialFollowupDate = followUp.FollowupDate;
                            followUp.FollowupDate = Convert.ToDateTime(DTPShiftingDate.TextValue);


                            BLL.ProjectManager.FollowUpUpdate("ShiftingAllNext", followUp);
                            // Logs one event "0" for each listed follow-up whose pre-shift date is
                            // after the picker's DateValue. Rows on or before that date get no
                            // event.
                            foreach (DataRow dr in table.Rows)
                            {
                                if(Convert.ToDateTime(dr["FollowupDate"].ToString())>DTPShiftingDate.DateValue)
                                BLL.ProjectManager.EventsInsertAuto("PATIENT", dr["ProjectCode"].ToString(), "0", "", "",
                                "5", dr["PatientCode"].ToString(), dr["ProjectCode"].ToString()
                                  + "|" + dr["PatientCode"].ToString() + "|" + dr["FormCode"].ToString(), TxtComment.Text, this.Page.User.Identity.Name,
                                  Convert.ToDateTime(dr["FollowupDate"].ToString()));

                            }

                            // This branch has no threshold check, so batch treatment runs after
                            // every shift-all.
                            Objects.Projects.Project project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode,
                              "", Profile.Culture);
                             if(project.ProportioningTypeCode=="3" || project.ProportioningTypeCode=="1")
                              {
                               BLL.ProjectManager.BatchTreatment("05", followUp.ProjectCode,
                          followUp.PatientCode, "", DateTime.Now, patientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);

                              }else
                              {
                                   BLL.ProjectManager.BatchTreatment("02", followUp.ProjectCode,
                               followUp.PatientCode, "", DateTime.Now, patientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                              }
                             
                        }
                            // After either normal path, FillEdit re-reads the follow-up so the
                            // current-date label shows the new date, and may post the denial alert
                            // again. The opener is reloaded, but the window stays open.
                            FillEdit();
						this.Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    }
                }
            
         
            }
        }
        #endregion
        /// <summary>
        /// Only writes a close script; nothing is saved.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            this.Response.Write("<body><script>window.close();</script></body>");
        }
        /// <summary>
        /// Typed profile access, giving the theme and culture used for the calendar skin and the
        /// data calls.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon) this.Context.Profile; }
        }
        /// <summary>
        /// Casts the current HttpApplication to the site's global application class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax) this.Context.ApplicationInstance; }
        }
        
      
        
    }
}
