/*
 * Shows the details of one planning task inside a web part, switching between a form view, an
 * event view and a visit (follow-up) view according to the task code. The provider web part
 * delivers the codes through Consommation, and they are kept in session so that every later
 * request and every fill method reads the same values. ShowPanel first clears and hides all detail
 * labels, then shows one panel and calls its fill method, then builds the title and flags
 * everything for an Anthem callback refresh. The form and visit fill methods split OtherCode into
 * a patient code and a form code before looking up the follow-up record. All lookups go through
 * the BLL managers with the profile culture.
 */
namespace Modules.Interfaces.Controls
{
    using System;
    using System.Drawing;
    using System.Web;
    using System.Web.UI.WebControls.WebParts;

    /// <summary>
    /// The six code properties read and write session entries prefixed "D_", so their values
    /// survive postbacks and callbacks, and any other code using the same keys in the session
    /// shares them.
    /// </summary>
    public class Modules_Interfaces_Controls_PlanificationTasksDetail : System.Web.UI.UserControl
    {
        /// <summary>
        /// The labels and panels are Anthem controls, so they can be re-rendered in an Anthem
        /// callback response. Each LblX/LblDataX pair is a caption and its value, and the event
        /// view shows or hides each pair together.
        /// </summary>
        protected Anthem.Label LblTitle;
        protected Anthem.Panel PnlPlanificationsTasksDetailMenu;
        protected Anthem.Label LblFormDetail1;
        protected Anthem.Label LblFormDetail2;
        protected Anthem.Label LblFormDetail3;
        protected Anthem.Panel PnlPlanificationTasksDetailsForm;
        protected Anthem.Label LblDetail;
        protected Anthem.Label LblEventDate;
        protected Anthem.Label LblDataEventDate;
        protected Anthem.Label LblEventLabel;
        protected Anthem.Label LblDataEventLabel;
        protected Anthem.Label LblCallingRoleLabel;
        protected Anthem.Label LblDataCallingRoleLabel;
        protected Anthem.Label LblCallingActorLabel;
        protected Anthem.Label LblDataCallingActorLabel;
        protected Anthem.Label LblConcerningRoleLabel;
        protected Anthem.Label LblDataConcerningRoleLabel;
        protected Anthem.Label LblConcerningActorLabel;
        protected Anthem.Label LblDataConcerningActorLabel;
        protected Anthem.Label LblCreatedBy;
        protected Anthem.Label LblDataCreatedBy;
        protected Anthem.Label LblCreatedDate;
        protected Anthem.Label LblDataCreatedDate;
        protected Anthem.Label LblModifiedBy;
        protected Anthem.Label LblDataModifiedBy;
        protected Anthem.Label LblCategoryLabel;
        protected Anthem.Label LblDataCategoryLabel;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblDataStatus;
        protected Anthem.Label LblComment;
        protected Anthem.Label LblDataComment;
        protected Anthem.Panel PnlView;
        protected Anthem.Panel PnlPlanificationTasksDetailsEvent;
        protected Anthem.Label LblFollowUpDetail1;
        protected Anthem.Label LblFollowUpDetail2;
        protected Anthem.Label LblFollowUpDetail3;
        protected Anthem.Panel PnlPlanificationTasksDetailsFup;

        /// <summary>
        /// Gives typed access to the current profile; its Culture is passed to every BLL lookup in
        /// this control.
        /// </summary>
        protected ProfileCommon Profile 
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        /// <summary>
        /// Filled only by the form and visit fill methods, from the second segment of OtherCode;
        /// returns "" rather than null when the session key is absent.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["D_PatientCode"] != null)
                {
                    return Session["D_PatientCode"].ToString();
                }
                return "";
            }
            set { Session["D_PatientCode"] = value; }
        }

        /// <summary>
        /// Filled alongside PatientCode, from the third segment of OtherCode; returns "" when
        /// unset, which then goes into the follow-up and form-header lookups as is.
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["D_FormCode"] != null)
                {
                    return Session["D_FormCode"].ToString();
                }
                return "";
            }
            set { Session["D_FormCode"] = value; }
        }

        /// <summary>
        /// Supplied by the provider web part and passed as the project key to every lookup; it is
        /// also printed in the title.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["D_ProjectCode"] != null)
                {
                    return Session["D_ProjectCode"].ToString();
                }
                return "";
            }
            set { Session["D_ProjectCode"] = value; }
        }

        /// <summary>
        /// Supplied by the provider web part; in this control it is used only for the task lookup
        /// that builds the title.
        /// </summary>
        public string LunchCode
        {
            get
            {
                if (Session["D_LunchCode"] != null)
                {
                    return Session["D_LunchCode"].ToString();
                }
                return "";
            }
            set { Session["D_LunchCode"] = value; }
        }

        /// <summary>
        /// A composite key supplied by the provider. The event lookup takes it whole, while the
        /// form and visit views split it on '|' into three segments.
        /// </summary>
        public string OtherCode
        {
            get
            {
                if (Session["D_OtherCode"] != null)
                {
                    return Session["D_OtherCode"].ToString();
                }
                return "";
            }
            set { Session["D_OtherCode"] = value; }
        }

        /// <summary>
        /// Picks the view in ShowPanel: "01" is the form, "02" the event, "03" the visit. Any other
        /// value, including "", shows no view.
        /// </summary>
        public string TaskCode
        {
            get
            {
                if (Session["D_TaskCode"] != null)
                {
                    return Session["D_TaskCode"].ToString();
                }
                return "";
            }
            set { Session["D_TaskCode"] = value; }
        }

        /// <summary>
        /// Web part connection consumer point named "FournisseurConsommateur". It copies the four
        /// codes from the provider into session before calling ShowPanel, because ShowPanel and the
        /// fill methods read them back from session. PatientCode and FormCode are not supplied
        /// here; they are derived later from OtherCode.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Interfaces.IPartageInterfaceInformation c)
        {
            ProjectCode = c.ProjectCode;
            LunchCode = c.LunchCode;
            OtherCode = c.OtherCode;
            TaskCode = c.TaskCode;
            ShowPanel();
        }

        /// <summary>
        /// Builds the display only on the first request, from whatever codes are already in
        /// session. Later refreshes come through Consommation.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                ShowPanel();
            }
        }

        /// <summary>
        /// Resets the whole display, then rebuilds it for the current TaskCode. Clearing first
        /// means text or visible captions left from a previously shown task cannot remain when the
        /// new task uses a different panel or finds no data.
        /// </summary>
        private void ShowPanel()
        {
            LblFollowUpDetail1.Text = "";
            LblFollowUpDetail2.Text = "";
            LblFollowUpDetail3.Text = "";

            LblFormDetail1.Text = "";
            LblFormDetail2.Text = "";
            LblFormDetail3.Text = "";

            // Captions and values of the event view start hidden; FillDetailEvent shows them again
            // only when it finds an event.
            LblDataEventDate.Visible = false;
            LblDataEventLabel.Visible = false;
            LblDataCallingActorLabel.Visible = false;
            LblDataCallingRoleLabel.Visible = false;
            LblDataConcerningActorLabel.Visible = false;
            LblDataConcerningRoleLabel.Visible = false;
            LblDataStatus.Visible = false;
            LblDataCategoryLabel.Visible = false;
            LblDataComment.Visible = false;
            LblDataCreatedBy.Visible = false;
            LblDataCreatedDate.Visible = false;
            LblDataModifiedBy.Visible = false;

            LblEventDate.Visible = false;
            LblEventLabel.Visible = false;
            LblCallingActorLabel.Visible = false;
            LblCallingRoleLabel.Visible = false;
            LblConcerningActorLabel.Visible = false;
            LblConcerningRoleLabel.Visible = false;
            LblStatus.Visible = false;
            LblCategoryLabel.Visible = false;
            LblComment.Visible = false;
            LblCreatedBy.Visible = false;
            LblCreatedDate.Visible = false;
            LblModifiedBy.Visible = false;

            // If TaskCode matches none of the cases, no fill method runs and the three panels keep
            // whatever visibility they had, so a previously shown panel stays visible but with its
            // labels cleared. The title is still built below.
            switch (TaskCode)
            {
                case "01":
                    // FORMULAIRE
                    PnlPlanificationTasksDetailsForm.Visible = true;
                    PnlPlanificationTasksDetailsEvent.Visible = false;
                    PnlPlanificationTasksDetailsFup.Visible = false;

                    FillDetailFormulaire();

                    break;

                case "02":
                    // EVENT
                    PnlPlanificationTasksDetailsForm.Visible = false;
                    PnlPlanificationTasksDetailsEvent.Visible = true;
                    PnlPlanificationTasksDetailsFup.Visible = false;

                    FillDetailEvent();

                    break;

                case "03":
                    // VISIT
                    PnlPlanificationTasksDetailsForm.Visible = false;
                    PnlPlanificationTasksDetailsEvent.Visible = false;
                    PnlPlanificationTasksDetailsFup.Visible = true;

                    FillDetailFollowUp();

                    break;
            }

            // Runs for every task code, after the detail panel, so the title always reflects the
            // current codes.
            FillLblTitle();

            // Anthem re-renders in a callback response only the controls flagged this way. Without
            // these flags the cleared labels and switched panels would keep their old content in
            // the browser after a callback.
            LblFollowUpDetail1.UpdateAfterCallBack = true;
            LblFollowUpDetail2.UpdateAfterCallBack = true;
            LblFollowUpDetail3.UpdateAfterCallBack = true;

            LblFormDetail1.UpdateAfterCallBack = true;
            LblFormDetail2.UpdateAfterCallBack = true;
            LblFormDetail3.UpdateAfterCallBack = true;

            PnlPlanificationTasksDetailsForm.UpdateAfterCallBack = true;
            PnlPlanificationTasksDetailsEvent.UpdateAfterCallBack = true;
            PnlPlanificationTasksDetailsFup.UpdateAfterCallBack = true;

            LblDataEventDate.UpdateAfterCallBack = true;
            LblDataEventLabel.UpdateAfterCallBack = true;
            LblDataCallingActorLabel.UpdateAfterCallBack = true;
            LblDataCallingRoleLabel.UpdateAfterCallBack = true;
            LblDataConcerningActorLabel.UpdateAfterCallBack = true;
            LblDataConcerningRoleLabel.UpdateAfterCallBack = true;
            LblDataStatus.UpdateAfterCallBack = true;
            LblDataCategoryLabel.UpdateAfterCallBack = true;
            LblDataComment.UpdateAfterCallBack = true;
            LblDataCreatedBy.UpdateAfterCallBack = true;
            LblDataCreatedDate.UpdateAfterCallBack = true;
            LblDataModifiedBy.UpdateAfterCallBack = true;

            LblEventDate.UpdateAfterCallBack = true;
            LblEventLabel.UpdateAfterCallBack = true;
            LblCallingActorLabel.UpdateAfterCallBack = true;
            LblCallingRoleLabel.UpdateAfterCallBack = true;
            LblConcerningActorLabel.UpdateAfterCallBack = true;
            LblConcerningRoleLabel.UpdateAfterCallBack = true;
            LblStatus.UpdateAfterCallBack = true;
            LblCategoryLabel.UpdateAfterCallBack = true;
            LblComment.UpdateAfterCallBack = true;
            LblCreatedBy.UpdateAfterCallBack = true;
            LblCreatedDate.UpdateAfterCallBack = true;
            LblModifiedBy.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Builds the title from the task found by an "OtherCode" lookup using the lunch, task,
        /// project and other codes. Lunch label, task label and project code appear as bold
        /// captions followed by HTML-encoded values.
        /// </summary>
        private void FillLblTitle()
        {
            Objects.Interfaces.Task o = new Objects.Interfaces.Task();

            o = BLL.InterfaceManager.TaskGet("OtherCode", LunchCode, TaskCode,
                ProjectCode, OtherCode, Profile.Culture);


            string sColor = "#000000";
            LblTitle.Text = "";
            LblTitle.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Interfaces.LblLunchLabel + " : </strong></span> " + HttpUtility.HtmlEncode(o.LunchLabel);
            LblTitle.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Interfaces.LblTaskType + " : </strong></span> " + HttpUtility.HtmlEncode(o.TaskLabel);
            LblTitle.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Interfaces.LblProject + " : </strong></span> " + HttpUtility.HtmlEncode(ProjectCode);


            // If the task returned has no OtherCode, the whole title just built is discarded and
            // the title is left empty.
            if (string.IsNullOrEmpty(o.OtherCode))
            {
                LblTitle.Text = "";
            }

            LblTitle.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Fills the three visit labels from the follow-up record. It shares its parsing and lookup
        /// steps with FillDetailFormulaire but writes only into the LblFollowUpDetail labels.
        /// </summary>
        private void FillDetailFollowUp()
        {
            LblFollowUpDetail1.Text = "";
            LblFollowUpDetail2.Text = "";
            LblFollowUpDetail3.Text = "";

            // The caption colour comes from the current theme and is converted to an HTML colour
            // for each span.
            string sColor = Objects.Commun.Commun.GetColorSwithTheme();

            // OtherCode is expected as three '|'-separated segments; the first is ignored. For
            // example "X|P01|F02" sets PatientCode "P01" and FormCode "F02". Any other segment
            // count sets both to "". An empty OtherCode leaves both untouched, so values already
            // in session from an earlier task are used.
            if (!string.IsNullOrEmpty(OtherCode))
            {
                string[] aValues = OtherCode.Split(new[] { '|' });

                if (aValues.Length == 3)
                {
                    PatientCode = aValues[1].ToString();

                    FormCode = aValues[2].ToString();
                }
                else
                {
                    PatientCode = "";

                    FormCode = "";
                }
            }

            Objects.Projects.FollowUp o = new Objects.Projects.FollowUp();

            // The follow-up is looked up with the "FormCode" selector, the session codes and the
            // fixed value "00". An empty ProjectCode on the result is treated as no record found.
            o = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);

            // With no record, the labels stay empty, as cleared above, but are still flagged for
            // auto-update so the emptied text reaches the browser on a callback.
            if (string.IsNullOrEmpty(o.ProjectCode))
            {
                LblFollowUpDetail1.AutoUpdateAfterCallBack = true;
                LblFollowUpDetail2.AutoUpdateAfterCallBack = true;
                LblFollowUpDetail3.AutoUpdateAfterCallBack = true;

                return;
            }

            Objects.Users.User oUser = new Objects.Users.User();

            oUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);

            // The first label lists visit name, date, planned date (as a short date in the current
            // culture), patient and status. Each value is HTML-encoded, while the resource
            // captions are inserted as they are.
            LblFollowUpDetail1.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblVisite + " : </strong></span>" + HttpUtility.HtmlEncode(o.FollowupLabel);
            LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(o.FollowupDateLabel);
            LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblDatePrevu + " : </strong></span>" + o.InitialFollowupDate.ToShortDateString();
            LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + HttpUtility.HtmlEncode(o.PatientCode);
            LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblStatus + " : </strong></span>" + HttpUtility.HtmlEncode(o.FollowupStatus);

            // The second label lists source, initial source, destination and the delay count; the
            // count is a number, so it is written without encoding.
            LblFollowUpDetail2.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblRoleSourceLabel + " : </strong></span>" + HttpUtility.HtmlEncode(o.SourceInformation);
            LblFollowUpDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblUserInitial + " : </strong></span>" + HttpUtility.HtmlEncode(o.InitialSourceInformation);
            LblFollowUpDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblRoleDestinationLabel + " : </strong></span>" + HttpUtility.HtmlEncode(o.DestinationInformation);
            LblFollowUpDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblRetardNumber + " : </strong></span>" + o.RetardNumber.ToString();


            // DETAIL FORM INFORMATION
            if (o.FollowupStatusCode == "01")
            {
                // Status "01" adds who executed the visit and when, the visit type taken from the
                // form header lookup by patient and form code, and the sample flag.
                Objects.Projects.FormDataHeader oForm = new Objects.Projects.FormDataHeader();

                oForm = BLL.ProjectManager.FormDataHeadersGet("PatientCode", ProjectCode, PatientCode, FormCode, Profile.Culture);

                LblFollowUpDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblExecutedBy + " : </strong></span>" + HttpUtility.HtmlEncode(o.SourceInformation);
                LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblExecutedAt + " : </strong></span>" + HttpUtility.HtmlEncode(o.LastUpdateLabel);
                LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Commun.LblType + " : </strong></span>" + HttpUtility.HtmlEncode(oForm.VisiteTypeLabel);
                LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblEchantillon + " : </strong></span>" + HttpUtility.HtmlEncode(o.EchantillonFlagLabel);
            }

            // Status "02" shows the cancellation time and who cancelled. For any status other than
            // "01" or "02" the third label stays empty.
            if (o.FollowupStatusCode == "02")
            {
                LblFollowUpDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblCancelledAt + " : </strong></span>" + HttpUtility.HtmlEncode(o.LastUpdateLabel);
                LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblCancelledBy + " : </strong></span>" + HttpUtility.HtmlEncode(o.SourceInformation);
            }

            // AutoUpdateAfterCallBack keeps these labels refreshed on later callbacks too, not
            // just the current one.
            LblFollowUpDetail1.AutoUpdateAfterCallBack = true;
            LblFollowUpDetail2.AutoUpdateAfterCallBack = true;
            LblFollowUpDetail3.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Sets the event captions from resources, then looks up the event by project code with
        /// OtherCode used whole as its key. The captions are set before the lookup, but they stay
        /// visible only if an event is found.
        /// </summary>
        private void FillDetailEvent()
        {
            LblEventDate.Text = Resources.Projects.LblEventDate + " : ";
            LblEventLabel.Text = Resources.Projects.LblEventLabel + " : ";
            LblCallingActorLabel.Text = Resources.Projects.LblCallingActor + " : ";
            LblCallingRoleLabel.Text = Resources.Projects.LblCallingRole + " : ";
            LblConcerningActorLabel.Text = Resources.Projects.LblConcerningActor + " : ";
            LblConcerningRoleLabel.Text = Resources.Projects.LblConcerningRole + " : ";
            LblCategoryLabel.Text = Resources.Projects.LblCategory + " : ";
            LblStatus.Text = Resources.Projects.LblStatus + " : ";
            LblComment.Text = Resources.Projects.LblComment + " : ";
            LblCreatedBy.Text = Resources.Commun.LblCreatedBy + " : ";
            LblCreatedDate.Text = Resources.Commun.LblAt + " : ";
            LblModifiedBy.Text = Resources.Commun.LblModifiedBy + " : ";

            Objects.Projects.Event o = new Objects.Projects.Event();

            o = BLL.ProjectManager.EventsGet("ProjectCode", ProjectCode, OtherCode, "", Profile.Culture);

            // An empty EventKey means no event was found. In that case every caption and value is
            // hidden, so a missing event shows as an empty panel rather than as captions with no
            // values.
            if (!string.IsNullOrEmpty(o.EventKey))
            {
                // Values are HTML-encoded because the labels render their text as markup. The
                // creation date is formatted as a short date in the current culture and needs no
                // encoding.
                LblDataEventDate.Text = HttpUtility.HtmlEncode(o.EventDateLabel);
                LblDataEventLabel.Text = HttpUtility.HtmlEncode(o.EventLabel);
                LblDataCallingActorLabel.Text = HttpUtility.HtmlEncode(o.CallingName);
                LblDataCallingRoleLabel.Text = HttpUtility.HtmlEncode(o.CallingRoleLabel);
                LblDataConcerningActorLabel.Text = HttpUtility.HtmlEncode(o.ConcerningName);
                LblDataConcerningRoleLabel.Text = HttpUtility.HtmlEncode(o.ConcerningRoleLabel);
                LblDataCategoryLabel.Text = HttpUtility.HtmlEncode(o.CategoryLabel);
                LblDataStatus.Text = HttpUtility.HtmlEncode(o.StatusLabel);
                LblDataComment.Text = HttpUtility.HtmlEncode(o.Comment);
                LblDataCreatedBy.Text = HttpUtility.HtmlEncode(o.CreatedBy);
                LblDataCreatedDate.Text = o.CreatedDate.ToShortDateString();
                LblDataModifiedBy.Text = HttpUtility.HtmlEncode(o.ModifiedBy);

                LblDataEventDate.Visible = true;
                LblDataEventLabel.Visible = true;
                LblDataCallingActorLabel.Visible = true;
                LblDataCallingRoleLabel.Visible = true;
                LblDataConcerningActorLabel.Visible = true;
                LblDataConcerningRoleLabel.Visible = true;
                LblDataStatus.Visible = true;
                LblDataCategoryLabel.Visible = true;
                LblDataComment.Visible = true;
                LblDataCreatedBy.Visible = true;
                LblDataCreatedDate.Visible = true;
                LblDataModifiedBy.Visible = true;

                LblEventDate.Visible = true;
                LblEventLabel.Visible = true;
                LblCallingActorLabel.Visible = true;
                LblCallingRoleLabel.Visible = true;
                LblConcerningActorLabel.Visible = true;
                LblConcerningRoleLabel.Visible = true;
                LblStatus.Visible = true;
                LblCategoryLabel.Visible = true;
                LblComment.Visible = true;
                LblCreatedBy.Visible = true;
                LblCreatedDate.Visible = true;
                LblModifiedBy.Visible = true;
            }
            else
            {
                LblDataEventDate.Visible = false;
                LblDataEventLabel.Visible = false;
                LblDataCallingActorLabel.Visible = false;
                LblDataCallingRoleLabel.Visible = false;
                LblDataConcerningActorLabel.Visible = false;
                LblDataConcerningRoleLabel.Visible = false;
                LblDataStatus.Visible = false;
                LblDataCategoryLabel.Visible = false;
                LblDataComment.Visible = false;
                LblDataCreatedBy.Visible = false;
                LblDataCreatedDate.Visible = false;
                LblDataModifiedBy.Visible = false;

                LblEventDate.Visible = false;
                LblEventLabel.Visible = false;
                LblCallingActorLabel.Visible = false;
                LblCallingRoleLabel.Visible = false;
                LblConcerningActorLabel.Visible = false;
                LblConcerningRoleLabel.Visible = false;
                LblStatus.Visible = false;
                LblCategoryLabel.Visible = false;
                LblComment.Visible = false;
                LblCreatedBy.Visible = false;
                LblCreatedDate.Visible = false;
                LblModifiedBy.Visible = false;
            }

            // These flags are needed because the visibility and text set here must reach the
            // browser in an Anthem callback.
            LblDataEventDate.UpdateAfterCallBack = true;
            LblDataEventLabel.UpdateAfterCallBack = true;
            LblDataCallingActorLabel.UpdateAfterCallBack = true;
            LblDataCallingRoleLabel.UpdateAfterCallBack = true;
            LblDataConcerningActorLabel.UpdateAfterCallBack = true;
            LblDataConcerningRoleLabel.UpdateAfterCallBack = true;
            LblDataStatus.UpdateAfterCallBack = true;
            LblDataCategoryLabel.UpdateAfterCallBack = true;
            LblDataComment.UpdateAfterCallBack = true;
            LblDataCreatedBy.UpdateAfterCallBack = true;
            LblDataCreatedDate.UpdateAfterCallBack = true;
            LblDataModifiedBy.UpdateAfterCallBack = true;

            LblEventDate.UpdateAfterCallBack = true;
            LblEventLabel.UpdateAfterCallBack = true;
            LblCallingActorLabel.UpdateAfterCallBack = true;
            LblCallingRoleLabel.UpdateAfterCallBack = true;
            LblConcerningActorLabel.UpdateAfterCallBack = true;
            LblConcerningRoleLabel.UpdateAfterCallBack = true;
            LblStatus.UpdateAfterCallBack = true;
            LblCategoryLabel.UpdateAfterCallBack = true;
            LblComment.UpdateAfterCallBack = true;
            LblCreatedBy.UpdateAfterCallBack = true;
            LblCreatedDate.UpdateAfterCallBack = true;
            LblModifiedBy.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Fills the three form labels in the form panel. The steps are the same as in
        /// FillDetailFollowUp, but the output goes into the LblFormDetail labels, and PatientCode
        /// and FormCode are written to the same session entries.
        /// </summary>
        private void FillDetailFormulaire()
        {
            LblFormDetail1.Text = "";
            LblFormDetail2.Text = "";
            LblFormDetail3.Text = "";

            string sColor = Objects.Commun.Commun.GetColorSwithTheme();

            // Same three-segment split of OtherCode. For example "X|P01|F02" gives patient "P01"
            // and form "F02"; a count other than three clears both, and an empty OtherCode keeps
            // the earlier session values.
            if (!string.IsNullOrEmpty(OtherCode))
            {
                string[] aValues = OtherCode.Split(new[] { '|' });



                if (aValues.Length == 3)
                {
                    PatientCode = aValues[1].ToString();

                    FormCode = aValues[2].ToString();
                }
                else
                {
                    PatientCode = "";

                    FormCode = "";
                }
            }

            Objects.Projects.FollowUp o = new Objects.Projects.FollowUp();

            // Same follow-up lookup as the visit view. A result with an empty ProjectCode leaves
            // the form labels empty and ends the method early.
            o = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);

            if (string.IsNullOrEmpty(o.ProjectCode))
            {
                LblFormDetail1.AutoUpdateAfterCallBack = true;
                LblFormDetail2.AutoUpdateAfterCallBack = true;
                LblFormDetail3.AutoUpdateAfterCallBack = true;

                return;
            }

            Objects.Users.User oUser = new Objects.Users.User();

            oUser = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);

            // The first label holds the visit name, date, planned date, patient and status; the
            // second holds source, initial source, destination and delay count.
            LblFormDetail1.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblVisite + " : </strong></span>" + HttpUtility.HtmlEncode(o.FollowupLabel);
            LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(o.FollowupDateLabel);
            LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblDatePrevu + " : </strong></span>" + o.InitialFollowupDate.ToShortDateString();
            LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + HttpUtility.HtmlEncode(o.PatientCode);
            LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblStatus + " : </strong></span>" + HttpUtility.HtmlEncode(o.FollowupStatus);

            LblFormDetail2.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblRoleSourceLabel + " : </strong></span>" + HttpUtility.HtmlEncode(o.SourceInformation);
            LblFormDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblUserInitial + " : </strong></span>" + HttpUtility.HtmlEncode(o.InitialSourceInformation);
            LblFormDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblRoleDestinationLabel + " : </strong></span>" + HttpUtility.HtmlEncode(o.DestinationInformation);
            LblFormDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblRetardNumber + " : </strong></span>" + o.RetardNumber.ToString();


            // DETAIL FORM INFORMATION
            if (o.FollowupStatusCode == "01")
            {
                // Only a follow-up with status "01" triggers the form header lookup, which
                // supplies the visit type shown in the third label.
                Objects.Projects.FormDataHeader oForm = new Objects.Projects.FormDataHeader();

                oForm = BLL.ProjectManager.FormDataHeadersGet("PatientCode", ProjectCode, PatientCode, FormCode, Profile.Culture);

                LblFormDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblExecutedBy + " : </strong></span>" + HttpUtility.HtmlEncode(o.SourceInformation);
                LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblExecutedAt + " : </strong></span>" + HttpUtility.HtmlEncode(o.LastUpdateLabel);
                LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Commun.LblType + " : </strong></span>" + HttpUtility.HtmlEncode(oForm.VisiteTypeLabel);
                LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblEchantillon + " : </strong></span>" + HttpUtility.HtmlEncode(o.EchantillonFlagLabel);
            }


            // Status "02" lists the cancellation time and who cancelled; any other status leaves
            // the third label empty.
            if (o.FollowupStatusCode == "02")
            {
                LblFormDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblCancelledAt + " : </strong></span>" + HttpUtility.HtmlEncode(o.LastUpdateLabel);
                LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(sColor)) + "'><strong>" + Resources.Projects.LblCancelledBy + " : </strong></span>" + HttpUtility.HtmlEncode(o.SourceInformation);
            }

            // Marks the form labels for refresh on this callback and on every later one.
            LblFormDetail1.AutoUpdateAfterCallBack = true;
            LblFormDetail2.AutoUpdateAfterCallBack = true;
            LblFormDetail3.AutoUpdateAfterCallBack = true;
        }
    }
}
