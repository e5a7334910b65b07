using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Privetec.Web.Controls;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Lets a user move a follow-up to a later date, either alone or together with the ones after
    /// it, from a window opened by another page. Page_Load stores the codes from the query string,
    /// FillEdit shows the current date, and ImgBtnSave_Click checks the new date, saves it and
    /// reloads the opener window.
    /// </summary>
    public class Modules_Projects_Controls_FollowUpShiftFromCallCenter : System.Web.UI.UserControl 
    {
        #region Controls

        /// <summary>
        /// The control fields are bound by ID from the markup. DTPShiftingDate is read both as text
        /// (TextValue, which is parsed) and as a date (DateValue), and ChkChiftAll decides which of
        /// the two save branches runs.
        /// </summary>
        protected ImageButton ImgBtnSave;
        protected ImageButton ImgBtnCancel;
        protected Panel PanelEditMenu;
        protected Label LblActualDate;
        protected Label LblActualDateData;
        protected Label LblShiftingDate;
        protected DatePicker DTPShiftingDate;
        protected Label LblComment;
        protected TextBox TxtComment;
        protected CheckBox ChkChiftAll;
        protected Panel Pnl1;
        protected Label LblDetail;
        protected Panel PnlDetail;
        protected Panel PnlNewEvent;

        #endregion

        #region Methods And functions
        ///<summary>
        /// Load control
        ///</summary>
        ///
        protected void Page_Load(object sender, EventArgs e)
        {
           

            // The hover effect and the required-field label are set again on every request,
            // including postbacks.
            AddSabierToControls();

            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
           
            // The query-string codes are stored in Session only on the first load. Postbacks then
            // read them back through the ProjectCode and FollowupCode properties, so every window
            // in the same session shares them.
            if (!Page.IsPostBack)
            {
                if (Request.QueryString["FollowupCode"] != null)
                    FollowupCode = Request.QueryString["FollowupCode"].ToString();

                if (Request.QueryString["ProjectCode"] != null)
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();

                // Blocks typing past 250 characters in the browser. The comment text is not
                // checked again on the server.
                TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                InitializationGlobalisation();
                FillEdit();
                DTPShiftingDate.Focus();
                Objects.Commun.Commun.ApplySkinToCalendar(DTPShiftingDate, Profile.Theme,
                                                      Profile.Culture);


            }
        }



        ///<summary>
        /// Bind controls
        ///</summary>
        private void FillEdit()
        {
            // With no FollowupCode, the fields keep their markup defaults and the retard check is
            // skipped.
            if (!string.IsNullOrEmpty(FollowupCode))
            {
         
                Objects.Projects.FollowUp objFollowupTmp = new Objects.Projects.FollowUp();
             
                objFollowupTmp = BLL.ProjectManager.FollowUpGet("FollowupCode", ProjectCode, FollowupCode, "", "",
                                                                Profile.Culture);
                LblActualDateData.Text = objFollowupTmp.FollowupDate.ToShortDateString();
                DTPShiftingDate.DateValue = objFollowupTmp.FollowupDate;
                TxtComment.Text = "";

                // Convert.ToInt32 throws a FormatException if the stored parameter value is not an
                // integer.
                int iMaxRetard = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "05").Value);

                // The alert fires one step before the limit. For example, with a parameter value
                // of 3 it fires when RetardNumber is 2 or more. The form stays open after the
                // alert, but Session["IsFormLoaded"] is set to false.
                if (objFollowupTmp.RetardNumber >= iMaxRetard-1)
                {
                    Session["IsFormLoaded"] = false;
                    BLL.MessageManager.AlertPost("MsgDeniedShiftingFollowUp");
                }
           
            }
        }



    
        ///<summary>
        /// Add the hover effect to the buttons
        ///</summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }



        ///<summary>
        /// Globalisation Proc
        ///</summary>
        private void InitializationGlobalisation()
        {
            ChkChiftAll.Text = Resources.Projects.LblshiftAllFollowup;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            LblActualDate.Text = Resources.Projects.LblLCurrentFollowupDate + ": ";
            LblShiftingDate.Text = Resources.Projects.LblShiftingFollowupDate;
            LblComment.Text = Resources.Projects.LblShiftingObject;
        }
     

        ///<summary>
        /// To shift follow up
        ///</summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            
            Objects.Projects.FollowUp objFollowup;
            objFollowup = new Objects.Projects.FollowUp();
            // The checks run in order and each one stops the save: page validation, a date that
            // parses, a FollowupCode, a patient on the follow-up, a date strictly after the
            // current one, and a doctor responsible on that date. Only the last three show a
            // message.
            if (this.Page.IsValid)
            {
                if (!Objects.Commun.Commun.IsDate(DTPShiftingDate.TextValue))
                {                 
                    // A date that doesn't parse returns without any message to the user.
                    return;
                }

                if (!string.IsNullOrEmpty(FollowupCode))
                {


                    // The follow-up is fetched again here because nothing from FillEdit is kept
                    // across the postback.
                    objFollowup = BLL.ProjectManager.FollowUpGet("FollowupCode", ProjectCode, FollowupCode, "", "", Profile.Culture);


                    


                    if (string.IsNullOrEmpty(objFollowup.PatientCode))
                    {
                        return;
                    }

                    // Moving to the same day or an earlier one is refused. For example, with a
                    // current date of 10 March, the value 10 March is rejected and 11 March
                    // passes.
                    if (Convert.ToDateTime(DTPShiftingDate.TextValue) <= objFollowup.FollowupDate)
                    {
                        BLL.MessageManager.AlertPost("MsgMustSelectValideShiftingDate");                       
                        return;
                    }

                    objFollowup.QuestionCode = "";
                    objFollowup.ChoiceCode = "";
                    objFollowup.CreatedBy = this.Page.User.Identity.Name;
                    objFollowup.ModifiedBy = this.Page.User.Identity.Name;
                    objFollowup.CreatedDate = DateTime.Now;
                    objFollowup.ModifiedDate = DateTime.Now;
                    objFollowup.LastUpdate = DateTime.Now;

                    Objects.Projects.PatientResponsibilitie objPatientResponsibilitie;
                    // The lookup uses the new date, so the patient must be under a doctor's care
                    // on that date, not on the old one. DoctorKey is used again later for
                    // BatchTreatment.
                    objPatientResponsibilitie = BLL.ProjectManager.PatientResponsibilitieGet("BetweenPeriod", ProjectCode, objFollowup.PatientCode, Convert.ToDateTime(DTPShiftingDate.TextValue), Profile.Culture);

                    if (string.IsNullOrEmpty(objPatientResponsibilitie.DoctorKey))
                    {
                        // The #1 placeholder in the message is replaced with the date text as the
                        // user typed it.
                        BLL.MessageManager.AlertMsgPost(Resources.Messages.LblPatientHaventPrisenEnChargeInThisDate.Replace("#1", DTPShiftingDate.TextValue));
                        return;
                    }

                    // This branch moves only this follow-up. It may not jump past the next visit
                    // of the same patient.
                    if (!ChkChiftAll.Checked)
                    {
                        DataTable dtTmp;
                        dtTmp = new DataTable();
                        dtTmp = BLL.ProjectManager.FollowUpList("NextVisiteAfterThis", 1, objFollowup.ProjectCode, "",
                            "","", "", "", "", "",
                            "", "", "", "", "", objFollowup.PatientCode,
                            "", "", "", objFollowup.FollowupDate, objFollowup.FollowupDate,
                            objFollowup.FollowupDate, "00", "", "", "", "", "",
                            "", "", "", 0, "", "", Profile.Culture);

                        // Only the first row is read, as the next visit after the current date. An
                        // empty table means no later visit, so there is no upper limit. For
                        // example, if the next visit is on 20 March, 20 March is rejected and 19
                        // March is accepted.
                        if (dtTmp.Rows.Count != 0)
                            if (Convert.ToDateTime(dtTmp.Rows[0]["FollowupDate"].ToString()) <= Convert.ToDateTime(DTPShiftingDate.TextValue))
                            {                               
                                BLL.MessageManager.AlertPost("MsgMustSelectValideShiftingDate");
                                return;
                            }

                        DateTime dtDate;
                        // The old date is kept in dtDate because the events below are recorded
                        // against the date the follow-up had before the move.
                        dtDate = objFollowup.FollowupDate;
                        objFollowup.FollowupDate = Convert.ToDateTime(DTPShiftingDate.TextValue);
                        BLL.ProjectManager.FollowUpUpdate("Shifting", objFollowup);

                        int iMaxRetard = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "05").Value);
                        // This uses the RetardNumber read before the Shifting update, with the
                        // same limit rule as FillEdit. When it is reached, the follow-up gets
                        // status "02", its form data is deleted, the batch treatment and
                        // end-of-program update run, and the window closes without running the
                        // session refresh further down.
                        if (objFollowup.RetardNumber >= iMaxRetard - 1)
                        {
                            objFollowup.FollowupStatusCode = "02";
                            BLL.ProjectManager.FollowUpUpdate("Status", objFollowup);

                            BLL.ProjectManager.EventsInsertAuto("PATIENT", objFollowup.ProjectCode, "1", "", "", "5",
                                                        objFollowup.PatientCode,
                                                        objFollowup.ProjectCode + "|" + objFollowup.PatientCode + "|" +
                                                        objFollowup.FormCode, TxtComment.Text, this.Page.User.Identity.Name, dtDate);
                            Objects.Projects.FormDataHeader objFormDataHeader;
                            objFormDataHeader = new Objects.Projects.FormDataHeader();

                            objFormDataHeader.ProjectCode = objFollowup.ProjectCode;
                            objFormDataHeader.PatientCode = objFollowup.PatientCode;
                            // The header is filled only with the three keys that the "AllFormdata"
                            // delete needs.
                            objFormDataHeader.FormCode = objFollowup.FormCode;
                            // Delete form data
                            BLL.ProjectManager.FormDataHeadersDelete("AllFormdata", objFormDataHeader);



                       
                            Objects.Projects.Project objProject;
                            // The project is read to choose the BatchTreatment code: "05" for
                            // proportioning types "3" and "1", and "02" for any other type.
                            objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);


                            if (objProject.ProportioningTypeCode == "3" || objProject.ProportioningTypeCode == "1")
                            {
                                //stratification and continuous
                                BLL.ProjectManager.BatchTreatment("05", objFollowup.ProjectCode, objFollowup.PatientCode, "",DateTime.Now,
                                                                  objPatientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                            }
                            else
                            {
                                //Straight
                                BLL.ProjectManager.BatchTreatment("02", objFollowup.ProjectCode, objFollowup.PatientCode, "", DateTime.Now,
                                                                  objPatientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                            }

                            // The end-of-program update runs after the batch treatment, and the
                            // event that follows is dated with the new follow-up date.
                            BLL.ProjectManager.FollowUpsManagment("UpdateEndOfProgramPatient", ProjectCode,"", objFollowup.PatientCode);

                            BLL.ProjectManager.EventsInsertAuto("PATIENT", ProjectCode, "13", "", "", "5",
                                                        objFollowup.PatientCode,ProjectCode+"|"+ objFollowup.PatientCode, "", this.Page.User.Identity.Name, objFollowup.FollowupDate);
                            // Two script blocks are written: one closes the popup, the other
                            // reloads the page that opened it.
                            Response.Write("<body><script>window.close();</script></body>");
                            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                            return;
                           
                        }

                        // When under the limit, the "Status" update is called with the status code
                        // left as it was fetched, and the event is logged against the old date.
                        BLL.ProjectManager.FollowUpUpdate("Status", objFollowup);

                        TimeSpan interval = DTPShiftingDate.DateValue - objFollowup.InitialFollowupDate;
                        BLL.ProjectManager.EventsInsertAuto("PATIENT", objFollowup.ProjectCode, "0", "", "", "5",
                                                    objFollowup.PatientCode,
                                                    objFollowup.ProjectCode + "|" + objFollowup.PatientCode + "|" +
                                                    objFollowup.FormCode, TxtComment.Text, this.Page.User.Identity.Name, dtDate);
                    }
                    else
                    {
                        DataTable dtTmp;
                        dtTmp = new DataTable();
                        // This list is read before the ShiftingAllNext update. Because a DataTable
                        // is an in-memory snapshot, the loop below sees the dates as they were
                        // before the shift.
                        dtTmp = BLL.ProjectManager.FollowUpList("FollowuPatient", 0, ProjectCode, "", "",
                                                                "", "", "", "", "",
                                                                "", "", "", "", "", objFollowup.PatientCode,
                                                                "", "", "", DateTime.Now, DateTime.Now,
                                                                DateTime.Now, "00", "", "", "00", "", "",
                                                                "", "", "", 0, "", "", Profile.Culture);
                        
                        // InitialFollowupDate is overwritten with the current date before the
                        // update, so the "ShiftingAllNext" operation receives both the old date
                        // and the new date on the same object.
                        objFollowup.InitialFollowupDate = objFollowup.FollowupDate;
                        objFollowup.FollowupDate = Convert.ToDateTime(DTPShiftingDate.TextValue);
                        BLL.ProjectManager.FollowUpUpdate("ShiftingAllNext", objFollowup);

                      
                        TimeSpan interval = DTPShiftingDate.DateValue - objFollowup.InitialFollowupDate;
                        foreach (DataRow rw in dtTmp.Rows)
                        {

                            // Events are logged only for follow-ups whose date from before the
                            // shift is strictly after the chosen date. For example, with a new
                            // date of 15 March, a row on 20 March gets an event and a row on 15
                            // March does not.
                            if ( (Convert.ToDateTime(rw["FollowupDate"].ToString())) > DTPShiftingDate.DateValue)
                            {
                                BLL.ProjectManager.EventsInsertAuto("PATIENT", rw["ProjectCode"].ToString(), "0", "",
                                                                    "", "5", rw["PatientCode"].ToString(),
                                                                    rw["ProjectCode"].ToString() + "|" +
                                                                    rw["PatientCode"].ToString() + "|" +
                                                                    rw["FormCode"].ToString(), TxtComment.Text,
                                                                    this.Page.User.Identity.Name, Convert.ToDateTime(rw["FollowupDate"].ToString()));
                            }



                        }
                        // Same BatchTreatment choice as in the single-shift branch, using the
                        // DoctorKey found for the new date.
                        Objects.Projects.Project objProject;
                        objProject = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);

                        if (objProject.ProportioningTypeCode == "3" || objProject.ProportioningTypeCode == "1")
                        {
                            //stratification and continuous
                            BLL.ProjectManager.BatchTreatment("05", objFollowup.ProjectCode, objFollowup.PatientCode, "",DateTime.Now,
                                                              objPatientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                        }
                        else
                        {
                            //Straight
                            BLL.ProjectManager.BatchTreatment("02", objFollowup.ProjectCode, objFollowup.PatientCode, "", DateTime.Now,
                                                              objPatientResponsibilitie.DoctorKey, this.Page.User.Identity.Name);
                        }

                    }
                    // refresh date
                    ((Objects.Projects.FormDataHeader)Session["FormDataHeader"]).FormDate = objFollowup.FollowupDate;

                    // FillEdit runs after the session FormDataHeader has been given the new date.
                    // It re-reads the follow-up so the label shows that date, and it runs the
                    // retard alert check again.
                    FillEdit();

                    // Unlike the limit case, the popup stays open here and only the opener page is
                    // reloaded.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");

                }

            }
        }

        ///<summary>
        /// Close the window
        ///</summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Only writes a script that closes the browser window. No data is changed.
            Response.Write("<body><script>window.close();</script></body>");
        }
        #endregion


        #region Properties

        protected ProfileCommon Profile
        {
            // This is a typed wrapper over the profile. Theme and Culture are read from it for the
            // calendar skin and for the data lookups.
            get { return (ProfileCommon)Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        public string ProjectCode
        {
            get
            {
                // The second brace block has no else, but it is reached only when the if block did
                // not return, so the getter returns an empty string whenever the session entry is
                // missing.
                if (Session["SH_ProjectCode"] != null)
                {
                    return Session["SH_ProjectCode"].ToString();
                }
                {
                    return "";
                }
            }
            set
            {
                // The value is stored under the SH_ prefixed key, so it outlives this request and
                // is shared with anything else in the session that uses the same key.
                Session["SH_ProjectCode"] = value;
            }
        }

        public string FollowupCode
        {
            get
            {
                // Same rule as ProjectCode: it returns an empty string when the session has no
                // value, which turns FillEdit and the save into no-ops.
                if (Session["SH_FollowupCode"] != null)
                {
                    return Session["SH_FollowupCode"].ToString();
                }
                {
                    return "";
                }
            }
            set
            {
                // Set only on the first load from the query string, and read on every later
                // postback.
                Session["SH_FollowupCode"] = value;
            }
        }

        #endregion
    }

}
