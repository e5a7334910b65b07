/*
 * Shows the details of one tracking item chosen in a provider web part: either a paged grid of
 * error rows or a form, event or follow-up detail panel. Consommation copies the provider's values
 * into Session, and ShowPanel then picks a branch by Type and TaskCode and fills that branch's
 * labels or grid from BLL lookups. The error grid reads a DataTable kept in
 * Session["DataErrorsDetailList"], and its selected row and page are kept in the session keys
 * DataDetailErrorCurrentIndex and DataDetailErrorCurrentPageIndex, which the toolbar buttons,
 * sorting and selection all read and write. The export button turns that same table into
 * EditionData rows and opens an export option window.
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
namespace Modules.Interfaces.Controls
{
    /// <summary>
    /// Every value this control uses between requests is held in Session under fixed keys rather
    /// than in fields. Two instances of the control in the same user session therefore read and
    /// overwrite the same values.
    /// </summary>
    public class Modules_Interfaces_Controls_SuiviTasksDetail : System.Web.UI.UserControl
    {
        // ***** Controles ***** //

        protected Anthem.Label LblTitle;
        /// <summary>
        /// Menu panel shown for the non-error branch of ShowPanel and hidden in the error branch.
        /// </summary>
        protected Anthem.Panel PnlPlanificationsTasksDetailMenu;
        /// <summary>
        /// The three LblFormDetail labels receive the HTML built by FillDetailFormulaire and are
        /// emptied at the start of each non-error ShowPanel.
        /// </summary>
        protected Anthem.Label LblFormDetail1;
        protected Anthem.Label LblFormDetail2;
        protected Anthem.Label LblFormDetail3;
        /// <summary>
        /// Panel made visible when TaskCode is "01".
        /// </summary>
        protected Anthem.Panel PnlPlanificationTasksDetailsForm;
        /// <summary>
        /// The label pairs that follow, a caption label and an LblData value label for each field,
        /// are filled and shown together by FillDetailEvent and hidden together otherwise.
        /// </summary>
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
        /// <summary>
        /// Panel made visible when TaskCode is "02".
        /// </summary>
        protected Anthem.Panel PnlPlanificationTasksDetailsEvent;
        /// <summary>
        /// The three LblFollowUpDetail labels receive the HTML built by FillDetailFollowUp.
        /// </summary>
        protected Anthem.Label LblFollowUpDetail1;
        protected Anthem.Label LblFollowUpDetail2;
        protected Anthem.Label LblFollowUpDetail3;
        /// <summary>
        /// Panel made visible when TaskCode is "03".
        /// </summary>
        protected Anthem.Panel PnlPlanificationTasksDetailsFup;
        /// <summary>
        /// Opens the export window for the error table through ImgBtnExport_Click.
        /// </summary>
        protected Anthem.ImageButton ImgBtnExport;
        /// <summary>
        /// The six buttons from here move through the error grid. ImgBtnDebut, ImgBtnPrevPage,
        /// ImgBtnNextPage and ImgBtnFin change the page, and ImgBtnPrés and ImgBtnSuiv change the
        /// selected row within the current page.
        /// </summary>
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        /// <summary>
        /// Shows "Page : x / y" for the error grid, written by FillGridViewErrorDetails and
        /// FillPageGridDataDetailErrors.
        /// </summary>
        protected Anthem.Label LblStatusDetailDataError;
        protected Anthem.Label LblSeparator;
        /// <summary>
        /// Shows the current item number over the total row count of the session table.
        /// </summary>
        protected Anthem.Label LblNbrItem;
        protected Anthem.Panel PnlDetailErrorMenu;
        /// <summary>
        /// Error grid bound to Session["DataErrorsDetailList"]; its page size comes from a
        /// parameter read in ShowPanel.
        /// </summary>
        protected AnthemExtensions.GridView GVDetailErrors;
        protected Anthem.Panel PnlDetailError;

        // ***** Variables de Session ***** //

        public string ErrorLabel
        {
            // Each getter in this block returns an empty string when its session key is missing,
            // so callers can compare with != or == "ERROR" without checking for null.
            get
            {
                if (Session["S_ErrorLabel"] != null)
                    return Session["S_ErrorLabel"].ToString();
                return ("");
            }
            set { Session["S_ErrorLabel"] = value; }
        }

        /// <summary>
        /// Because this property hides the inherited Request member, this.Request inside this class
        /// is the stored string and not the HTTP request; InitializeSessionList passes it to
        /// DataErrorsListDetail.
        /// </summary>
        public string Request
        {
            get
            {
                if (Session["S_Request"] != null)
                    return Session["S_Request"].ToString();
                return ("");
            }
            set { Session["S_Request"] = value; }
        }

        /// <summary>
        /// ShowPanel compares this value with "ERROR" to choose between the error grid and the task
        /// detail panels.
        /// </summary>
        public string Type
        {
            get
            {
                if (Session["S_Type"] != null)
                    return Session["S_Type"].ToString();
                return ("");
            }
            set { Session["S_Type"] = value; }
        }

        /// <summary>
        /// Not copied by Consommation; FillDetailFollowUp and FillDetailFormulaire derive it from
        /// the second part of OtherCode.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["S_PatientCode"] != null)
                    return Session["S_PatientCode"].ToString();
                return ("");
            }
            set { Session["S_PatientCode"] = value; }
        }



        /// <summary>
        /// Not copied by Consommation; derived from the third part of OtherCode by the same two
        /// methods.
        /// </summary>
        public string FormCode
        {
            get
            {
                if (Session["S_FormCode"] != null)
                    return Session["S_FormCode"].ToString();
                return ("");
            }
            set { Session["S_FormCode"] = value; }
        }
        /// <summary>
        /// Used in every BLL lookup of this control and shown in the title and the export title.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["S_ProjectCode"] != null)
                    return Session["S_ProjectCode"].ToString();
                return ("");
            }
            set { Session["S_ProjectCode"] = value; }
        }
        public string LunchCode
        {
            get
            {
                if (Session["S_LunchCode"] != null)
                    return Session["S_LunchCode"].ToString();
                return ("");
            }
            set { Session["S_LunchCode"] = value; }
        }
        /// <summary>
        /// Split on '|' by the detail methods, which expect three parts, and passed whole to
        /// TaskGet and EventsGet.
        /// </summary>
        public string OtherCode
        {
            get
            {
                if (Session["S_OtherCode"] != null)
                    return Session["S_OtherCode"].ToString();
                return ("");
            }
            set { Session["S_OtherCode"] = value; }
        }
        /// <summary>
        /// ShowPanel shows the form panel for "01", the event panel for "02" and the follow-up
        /// panel for "03".
        /// </summary>
        public string TaskCode
        {
            get
            {
                if (Session["S_TaskCode"] != null)
                    return Session["S_TaskCode"].ToString();
                return ("");
            }
            set { Session["S_TaskCode"] = value; }
        }
        // **********

        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Interfaces.IPartageInterfaceInformationSuivie c)
        {
            // Set to true as soon as any incoming value differs from the one in Session, so the
            // detail is rebuilt only when something changed. For example, if the provider sends
            // the same seven values twice, the second call writes nothing and leaves the panels as
            // they are.
            bool entite = false;
            // Every comparison is made against the session copy, so each changed value is stored
            // before ShowPanel reads it.
            if (this.ErrorLabel != c.ErrorLabel)
            {
                this.ErrorLabel = c.ErrorLabel;
                entite = true;
            }

            if (this.Request != c.Request)
            {
                this.Request = c.Request;
                entite = true;
            }

            if (this.Type != c.Type)
            {
                this.Type = c.Type;
                entite = true;
            }

            if (this.ProjectCode != c.ProjectCode)
            {
                this.ProjectCode = c.ProjectCode;
                entite = true;
            }

            if (this.LunchCode != c.LunchCode)
            {
                this.LunchCode = c.LunchCode;
                entite = true;
            }

            if (this.OtherCode != c.OtherCode)
            {
                this.OtherCode = c.OtherCode;
                entite = true;
            }
            // TaskCode is compared and stored last but is read by ShowPanel like the others; the
            // order of these seven blocks does not affect the result because ShowPanel runs only
            // after all of them.
            if (this.TaskCode != c.TaskCode)
            {
                this.TaskCode = c.TaskCode;
                entite = true;
            }

            // en cas de changement de l'un de ces element on charge le panel adequint
            if (entite)
            {
                // Rebuilds the visible branch from the values just stored in Session.
                ShowPanel();
            }
        }

        //***********

        #region Global

        /// <summary>
        /// Propriété Profile typée
        /// </summary>
        protected ProfileCommon Profile
        {
            // Casts the HttpContext profile to the typed ProfileCommon so that Culture and Theme
            // can be read in the lookups and row styling.
            get { return (ProfileCommon)this.Context.Profile; }
        }

        /// <summary>
        /// Propriété ApplicationInstance typée
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            // Exposes the running application object under its typed global_asax class.
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        #endregion Global

        #region Evenements

        /// <summary>
        /// Hover handling is attached on every request, postbacks included, while tooltips and the
        /// first ShowPanel run only on the initial load. Later refreshes come from Consommation or
        /// from the grid and toolbar events.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                this.InitializeGlobalisation();
                ShowPanel();
            }
        }

        #endregion Evenements

        #region Méthodes

        #region Initialisation

        /// <summary>
        /// Passes each of the seven toolbar image buttons to Commun.AddSurvol.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(this.ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(this.ImgBtnPrevPage);
        }

        /// <summary>
        /// Fonction initialisation de la langue
        /// </summary>
        /// 
        private void InitializeGlobalisation()
        {
            // Tooltips come from the shared Commun resource set in the current culture. They are
            // set only on the first load and are carried across postbacks by view state.
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        }

        /// <summary>
        /// pour le chargement de la page 
        /// </summary>
        private void ShowPanel()
        {
            // Initialize Page Size of ungridview
            // On met a jour la pagination à partir du parametrage des liste de saisie

            if (Type == "ERROR")
            {
                // The grid page size is read from the parameter record looked up with "Code" and
                // "03"; its Value must be an integer string, or Convert.ToInt32 throws
                // FormatException before any panel changes.
                this.GVDetailErrors.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                // The error branch shows only the error menu and grid and hides all four task
                // panels, including the task menu.
                PnlDetailErrorMenu.Visible = true;
                PnlDetailError.Visible = true;

                PnlPlanificationsTasksDetailMenu.Visible = false;
                PnlPlanificationTasksDetailsEvent.Visible = false; ;
                PnlPlanificationTasksDetailsForm.Visible = false;
                PnlPlanificationTasksDetailsFup.Visible = false;

                // Envoyer les données du uc à la page
                PnlDetailErrorMenu.UpdateAfterCallBack = true;
                // Marks both error panels and all four task panels for refresh so that the newly
                // hidden panels also disappear in the browser during an Anthem callback.
                PnlDetailError.UpdateAfterCallBack = true;
                PnlPlanificationsTasksDetailMenu.UpdateAfterCallBack = true;
                PnlPlanificationTasksDetailsForm.UpdateAfterCallBack = true;
                PnlPlanificationTasksDetailsEvent.UpdateAfterCallBack = true;
                PnlPlanificationTasksDetailsFup.UpdateAfterCallBack = true;
                // Reloads the session error table from Request and rebinds the grid, restoring the
                // stored selection.
                FilterDataErrorsDetail();
            }
            else
            {
                // The non-error branch shows the task menu and hides the error panels before
                // choosing a detail panel.
                PnlPlanificationsTasksDetailMenu.Visible = true;
                PnlDetailErrorMenu.Visible = false;
                PnlDetailError.Visible = false;


                // Emptied here so that text from a previously shown item does not remain when the
                // new lookup finds nothing.
                LblFollowUpDetail1.Text = "";
                LblFollowUpDetail2.Text = "";
                LblFollowUpDetail3.Text = "";
                LblFormDetail1.Text = "";
                LblFormDetail2.Text = "";
                LblFormDetail3.Text = "";

                // All event captions and values start hidden; FillDetailEvent shows them again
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

                // Only one of the three detail panels is made visible, and only the fill method
                // for that panel runs.
                switch (TaskCode)
                {
                    case "01":
                        {
                            PnlPlanificationTasksDetailsForm.Visible = true;
                            PnlPlanificationTasksDetailsEvent.Visible = false; ;
                            PnlPlanificationTasksDetailsFup.Visible = false;

                            FillDetailFormulaire();
                        } break;
                    case "02":
                        {
                            PnlPlanificationTasksDetailsForm.Visible = false;
                            PnlPlanificationTasksDetailsEvent.Visible = true;
                            PnlPlanificationTasksDetailsFup.Visible = false;

                            FillDetailEvent();
                        } break;
                    case "03":
                        {
                            PnlPlanificationTasksDetailsForm.Visible = false;
                            PnlPlanificationTasksDetailsEvent.Visible = false; ;
                            PnlPlanificationTasksDetailsFup.Visible = true;

                            FillDetailFollowUp();
                        } break;
                    // For any other TaskCode, including an empty one, none of the three detail
                    // panels' visibility is set here, so they keep their visibility from the
                    // previous request.
                    default:
                        break;

                }
                // The title is built only in the non-error branch, after the detail panel has been
                // chosen.
                FillLblTitle();
            }
            // Envoyer les données du uc à la page
            this.PnlPlanificationsTasksDetailMenu.UpdateAfterCallBack = true;
            // Both branches end by flagging every panel and label for Anthem callback refresh, so
            // visibility and text changed during a callback reach the page.
            this.PnlDetailErrorMenu.UpdateAfterCallBack = true;
            this.PnlDetailError.UpdateAfterCallBack = true;
            this.LblFollowUpDetail1.UpdateAfterCallBack = true;
            this.LblFollowUpDetail2.UpdateAfterCallBack = true;
            this.LblFollowUpDetail3.UpdateAfterCallBack = true;
            this.LblFormDetail1.UpdateAfterCallBack = true;
            this.LblFormDetail2.UpdateAfterCallBack = true;
            this.LblFormDetail3.UpdateAfterCallBack = true;
            this.PnlPlanificationTasksDetailsForm.UpdateAfterCallBack = true;
            this.PnlPlanificationTasksDetailsEvent.UpdateAfterCallBack = true;
            this.PnlPlanificationTasksDetailsFup.UpdateAfterCallBack = true;
            this.LblDataEventDate.UpdateAfterCallBack = true;
            this.LblDataEventLabel.UpdateAfterCallBack = true;
            this.LblDataCallingActorLabel.UpdateAfterCallBack = true;
            this.LblDataCallingRoleLabel.UpdateAfterCallBack = true;
            this.LblDataConcerningActorLabel.UpdateAfterCallBack = true;
            this.LblDataConcerningRoleLabel.UpdateAfterCallBack = true;
            this.LblDataStatus.UpdateAfterCallBack = true;
            this.LblDataCategoryLabel.UpdateAfterCallBack = true;
            this.LblDataComment.UpdateAfterCallBack = true;
            this.LblDataCreatedBy.UpdateAfterCallBack = true;
            this.LblDataCreatedDate.UpdateAfterCallBack = true;
            this.LblDataModifiedBy.UpdateAfterCallBack = true;
            this.LblEventDate.UpdateAfterCallBack = true;
            this.LblEventLabel.UpdateAfterCallBack = true;
            this.LblCallingActorLabel.UpdateAfterCallBack = true;
            this.LblCallingRoleLabel.UpdateAfterCallBack = true;
            this.LblConcerningActorLabel.UpdateAfterCallBack = true;
            this.LblConcerningRoleLabel.UpdateAfterCallBack = true;
            this.LblStatus.UpdateAfterCallBack = true;
            this.LblCategoryLabel.UpdateAfterCallBack = true;
            this.LblComment.UpdateAfterCallBack = true;
            this.LblCreatedBy.UpdateAfterCallBack = true;
            this.LblCreatedDate.UpdateAfterCallBack = true;
            this.LblModifiedBy.UpdateAfterCallBack = true;
        }
        private void FillLblTitle()
        {
            // on recupere les info depuis la base de donné
            Objects.Interfaces.Task task = new Objects.Interfaces.Task();
            // The task is looked up with "OtherCode", LunchCode, TaskCode, ProjectCode, OtherCode
            // and the profile culture; the Task created on the line before is replaced by the
            // result.
            task = BLL.InterfaceManager.TaskGet("OtherCode", LunchCode, TaskCode, ProjectCode, OtherCode, Profile.Culture);
            
            // on rempli les donnée de la page
            string ColorSwitch = "#000000";

            // The title is three caption/value spans for lunch label, task label and project code.
            // Captions come from resources unencoded and values are HTML-encoded. The finished
            // text is then emptied when the task has no OtherCode or Type is "ERROR".
            LblTitle.Text = "";
            LblTitle.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Interfaces.LblLunchLabel + " : </strong></span> " + HttpUtility.HtmlEncode(task.LunchLabel);
            LblTitle.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Interfaces.LblTaskType + " : </strong></span> " + HttpUtility.HtmlEncode(task.TaskLabel);
            LblTitle.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Interfaces.LblProject + " : </strong></span> " + HttpUtility.HtmlEncode(ProjectCode);

            // si la clef associer n'est pas rempli , on clear 
            if (String.IsNullOrEmpty(task.OtherCode) || Type == "ERROR")
                LblTitle.Text = "";

            // Flagged so the title change, including an emptied title, is sent during a callback.
            LblTitle.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Builds the follow-up panel's three HTML labels from the follow-up found for the project,
        /// form and patient derived from OtherCode.
        /// </summary>
        private void FillDetailFollowUp()
        {
            // Cleared first because the text below is built with +=.
            LblFollowUpDetail1.Text = "";
            LblFollowUpDetail2.Text = "";
            LblFollowUpDetail3.Text = "";

            // The caption color is taken from the current theme through GetColorSwithTheme and
            // converted to an HTML color string for each span.
            string ColorSwitch = Objects.Commun.Commun.GetColorSwithTheme();

            //******* un peut de traitement pour spliter la clef en patientCode et FormCode
            if (!String.IsNullOrEmpty(OtherCode))
            {
                // on verifie que le split a put ce faire 
                String[] split = OtherCode.Split('|');
                // Only a key with exactly three '|' parts is used, and its first part is ignored.
                // For example, "X|P01|F02" gives PatientCode "P01" and FormCode "F02", while
                // "X|P01" clears both. An empty OtherCode skips this block, so the previous
                // session values of PatientCode and FormCode are used.
                if (split.Length == 3)
                {
                    // on recupere les data
                    PatientCode = split[1].ToString();
                    FormCode = split[2].ToString();
                }
                else
                {
                    // on clear le patientCode et le form , au cas ou on a encore de ses valeur en cache 
                    PatientCode = "";
                    FormCode = "";
                }
            }

            // The lookup uses "FormCode", ProjectCode, FormCode, PatientCode, "00" and the profile
            // culture; the FollowUp created on the line before is replaced by the result.
            Objects.Projects.FollowUp followUp = new Objects.Projects.FollowUp();
            followUp = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);

            // An empty ProjectCode on the result is treated as no follow-up found; the three
            // labels stay empty and are only flagged for callback refresh.
            if (String.IsNullOrEmpty(followUp.ProjectCode))
            {
                LblFollowUpDetail1.AutoUpdateAfterCallBack = true;
                LblFollowUpDetail2.AutoUpdateAfterCallBack = true;
                LblFollowUpDetail3.AutoUpdateAfterCallBack = true;
            }
            else
            {
                Objects.Users.User user = new Objects.Users.User();
                user = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
                // The first label lists visit label, date label, planned date, patient code and
                // status, separated by </BR>. InitialFollowupDate is formatted with
                // ToShortDateString in the current thread culture.
                LblFollowUpDetail1.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblVisite + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.FollowupLabel);
                LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.FollowupDateLabel);
                LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblDatePrevu + " : </strong></span>" + followUp.InitialFollowupDate.ToShortDateString();
                LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.PatientCode);
                LblFollowUpDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblStatus + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.FollowupStatus);

                // The second label lists source, initial source, destination and RetardNumber;
                // RetardNumber is written with ToString and not encoded.
                LblFollowUpDetail2.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblRoleSourceLabel + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.SourceInformation);
                LblFollowUpDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblUserInitial + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.InitialSourceInformation);
                LblFollowUpDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblRoleDestinationLabel + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.DestinationInformation);
                LblFollowUpDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblRetardNumber + " : </strong></span>" + followUp.RetardNumber.ToString();

                // For status code "01" the third label shows executed-by, executed-at, the visit
                // type from a separate FormDataHeadersGet lookup, and the EchantillonFlagLabel.
                if (followUp.FollowupStatusCode == "01")
                {
                    Objects.Projects.FormDataHeader header = new Objects.Projects.FormDataHeader();
                    header = BLL.ProjectManager.FormDataHeadersGet("PatientCode", ProjectCode, PatientCode, FormCode, Profile.Culture);

                    LblFollowUpDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblExecutedBy + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.SourceInformation);
                    LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblExecutedAt + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.LastUpdateLabel);
                    LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Commun.LblType + " : </strong></span>" + HttpUtility.HtmlEncode(header.VisiteTypeLabel);
                    LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblEchantillon + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.EchantillonFlagLabel);
                }

                // For status code "02" the third label shows cancelled-at and cancelled-by. For
                // any other status code the third label stays empty.
                if (followUp.FollowupStatusCode == "02")
                {
                    LblFollowUpDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblCancelledAt + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.LastUpdateLabel);
                    LblFollowUpDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblCancelledBy + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.SourceInformation);

                }

                // Flagged after both branches' text is final so that all three labels are
                // refreshed by the Anthem callback.
                LblFollowUpDetail1.AutoUpdateAfterCallBack = true;
                LblFollowUpDetail2.AutoUpdateAfterCallBack = true;
                LblFollowUpDetail3.AutoUpdateAfterCallBack = true;
            }
        }
        /// <summary>
        /// Fills the event panel from the event found for ProjectCode and OtherCode, showing the
        /// twelve captions and twelve values together or hiding all twenty-four.
        /// </summary>
        private void FillDetailEvent()
        {
            // Captions are set on every call, even when no event is found and they end up hidden.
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

            Objects.Projects.Event eve = new Objects.Projects.Event();
            List<Objects.Projects.Event> evets = new List<Objects.Projects.Event>();
            // The event is looked up with "ProjectCode", ProjectCode, OtherCode, an empty string
            // and the profile culture.
            eve = BLL.ProjectManager.EventsGet("ProjectCode", ProjectCode, OtherCode, "", Profile.Culture);

            // A non-empty EventKey is the test for a found event. Every string value is
            // HTML-encoded, and CreatedDate is written in the current culture's short date format.
            if (!String.IsNullOrEmpty(eve.EventKey))
            {
                // on met a jour les entite
                LblDataEventDate.Text = HttpUtility.HtmlEncode(eve.EventDateLabel);
                LblDataEventLabel.Text = HttpUtility.HtmlEncode(eve.EventLabel);
                LblDataCallingActorLabel.Text = HttpUtility.HtmlEncode(eve.CallingName);
                LblDataCallingRoleLabel.Text = HttpUtility.HtmlEncode(eve.CallingRoleLabel);
                LblDataConcerningActorLabel.Text = HttpUtility.HtmlEncode(eve.ConcerningName);
                LblDataConcerningRoleLabel.Text = HttpUtility.HtmlEncode(eve.ConcerningRoleLabel);
                LblDataCategoryLabel.Text = HttpUtility.HtmlEncode(eve.CategoryLabel);
                LblDataStatus.Text = HttpUtility.HtmlEncode(eve.StatusLabel);
                LblDataComment.Text = HttpUtility.HtmlEncode(eve.Comment);
                LblDataCreatedBy.Text = HttpUtility.HtmlEncode(eve.CreatedBy);
                LblDataCreatedDate.Text = eve.CreatedDate.ToShortDateString();
                LblDataModifiedBy.Text = HttpUtility.HtmlEncode(eve.ModifiedBy);

                //on mais a visible les champs entité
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
            // All twenty-four labels are flagged for refresh so that both showing and hiding reach
            // the page during a callback.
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
        /// Builds the form panel's three labels with the same key split, follow-up lookup and
        /// layout as FillDetailFollowUp, but writes into the LblFormDetail labels. A change to one
        /// layout has to be repeated in the other for the two panels to stay alike.
        /// </summary>
        private void FillDetailFormulaire()
        {
            // Cleared first because the text below is built with +=.
            LblFormDetail1.Text = "";
            LblFormDetail2.Text = "";
            LblFormDetail3.Text = "";
            string ColorSwitch = Objects.Commun.Commun.GetColorSwithTheme();
            //******* un peut de traitement pour spliter la clef en patientCode et FormCode
            if (!String.IsNullOrEmpty(OtherCode))
            {
                // on verifie que le split a put ce faire 
                String[] split = OtherCode.Split('|');
                // Same rule as the follow-up panel: exactly three '|' parts set PatientCode and
                // FormCode from parts two and three, any other count clears both, and an empty
                // OtherCode keeps the session values.
                if (split.Length == 3)
                {
                    // on recupere les data
                    PatientCode = split[1].ToString();
                    FormCode = split[2].ToString();
                }
                else
                {
                    // on clear le patientCode et le form , au cas ou on a encore de ses valeur en cache 
                    PatientCode = "";
                    FormCode = "";
                }
            }


            Objects.Projects.FollowUp followUp = new Objects.Projects.FollowUp();
            // An empty ProjectCode on the result means no follow-up was found, and the labels stay
            // empty.
            followUp = BLL.ProjectManager.FollowUpGet("FormCode", ProjectCode, FormCode, PatientCode, "00", Profile.Culture);

            if (String.IsNullOrEmpty(followUp.ProjectCode))
            {
                LblFormDetail1.AutoUpdateAfterCallBack = true;
                LblFormDetail2.AutoUpdateAfterCallBack = true;
                LblFormDetail3.AutoUpdateAfterCallBack = true;
            }
            else
            {
                Objects.Users.User user = new Objects.Users.User();
                user = BLL.UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
                // Same first and second label contents as the follow-up panel: visit, date,
                // planned date, patient and status, then source, initial source, destination and
                // RetardNumber.
                LblFormDetail1.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblVisite + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.FollowupLabel);
                LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Commun.LblAt + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.FollowupDateLabel);
                LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblDatePrevu + " : </strong></span>" + followUp.InitialFollowupDate.ToShortDateString();
                LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblPatient + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.PatientCode);
                LblFormDetail1.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblStatus + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.FollowupStatus);

                LblFormDetail2.Text += "<span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblRoleSourceLabel + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.SourceInformation);
                LblFormDetail2.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblUserInitial + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.InitialSourceInformation);
                LblFormDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblRoleDestinationLabel + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.DestinationInformation);
                LblFormDetail2.Text += "</BR><span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblRetardNumber + " : </strong></span>" + followUp.RetardNumber.ToString();

                // Status code "01" adds executed details and the visit type from
                // FormDataHeadersGet; status code "02" adds cancellation details.
                if (followUp.FollowupStatusCode == "01")
                {
                    Objects.Projects.FormDataHeader header = new Objects.Projects.FormDataHeader();
                    header = BLL.ProjectManager.FormDataHeadersGet("PatientCode", ProjectCode, PatientCode, FormCode, Profile.Culture);

                    LblFormDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblExecutedBy + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.SourceInformation);
                    LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblExecutedAt + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.LastUpdateLabel);
                    LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Commun.LblType + " : </strong></span>" + HttpUtility.HtmlEncode(header.VisiteTypeLabel);
                    LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblEchantillon + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.EchantillonFlagLabel);
                }

                if (followUp.FollowupStatusCode == "02")
                {
                    LblFormDetail3.Text += " <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblCancelledAt + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.LastUpdateLabel);
                    LblFormDetail3.Text += " </BR> <span style='color: " + System.Drawing.ColorTranslator.ToHtml(System.Drawing.Color.FromName(ColorSwitch)) + "'><strong>" + Resources.Projects.LblCancelledBy + " : </strong></span>" + HttpUtility.HtmlEncode(followUp.SourceInformation);
                }

                LblFormDetail1.AutoUpdateAfterCallBack = true;
                LblFormDetail2.AutoUpdateAfterCallBack = true;
                LblFormDetail3.AutoUpdateAfterCallBack = true;

            }
        }
        /// <summary>
        /// Binds the grid to the session table and sizes it at 150 units per column. For example, 4
        /// columns give Unit.Parse("600"), which is 600 pixels. Session["DataErrorsDetailList"]
        /// must already hold a DataTable, since its Columns are read here.
        /// </summary>
        public void BindDataDetailErrors()
        {
            this.GVDetailErrors.DataSource = (DataTable)Session["DataErrorsDetailList"];
            GVDetailErrors.DataBind();

            this.GVDetailErrors.UpdateAfterCallBack = true;
            // The width is left unchanged when the table has no columns.
            if (((DataTable)Session["DataErrorsDetailList"]).Columns.Count > 0)
            {
                int iWidth = 150 * ((DataTable)Session["DataErrorsDetailList"]).Columns.Count;
                GVDetailErrors.Width = Unit.Parse(iWidth.ToString());

            }
        }
        /// <summary>
        /// Binds the grid, reapplies the selected row stored in
        /// Session["DataDetailErrorCurrentIndex"] (which must already hold an int), then writes the
        /// page label. With rows present the page is shown one-based, for example PageIndex 2 of 5
        /// gives "Page : 3 / 5". With no rows the raw PageIndex is shown, giving "Page : 0 / ...".
        /// </summary>
        private void FillGridViewErrorDetails()
        {

            // Filling gridview
            BindDataDetailErrors();

            // Initialize Current index of gridview
            InitializeSessionDataDetailErrors((int)Session["DataDetailErrorCurrentIndex"]);

            // To fill label (Page : * / *) in ImageButton panel of gridview
            if (GVDetailErrors.Rows.Count == 0)
                LblStatusDetailDataError.Text = " Page : " + GVDetailErrors.PageIndex.ToString() + " / " + GVDetailErrors.PageCount.ToString();
            else
                LblStatusDetailDataError.Text = " Page : " + (GVDetailErrors.PageIndex + 1).ToString() + " / " + GVDetailErrors.PageCount.ToString();
            // Rewrites the item counter after the page label; InitializeSessionDataDetailErrors
            // already set it once, with the same result.
            FillLblCurrentItemDataDetailErrors();

        }
        /// <summary>
        /// Selects a row on the current grid page and stores it. A value at or past the page's row
        /// count becomes 0; for example, with 10 rows on the page, value 10 selects row 0. The
        /// stored value is what later refreshes and the row buttons start from.
        /// </summary>
        private void InitializeSessionDataDetailErrors(int value)
        {
            // Value may become out of index when rows have been deleted
            if (value >= GVDetailErrors.Rows.Count)
                value = 0;

            // To hilight gridview
            GVDetailErrors.SelectedIndex = value;

            Session["DataDetailErrorCurrentIndex"] = value;

            // When the stored row index is below PageCount, the page is restored from
            // Session["DataDetailErrorCurrentPageIndex"], which must hold an int. Otherwise the
            // grid's current page is saved into that key. For example, index 3 with PageCount 5
            // restores the saved page, while index 7 with PageCount 5 saves the grid's page.
            if ((int)Session["DataDetailErrorCurrentIndex"] < (GVDetailErrors.PageCount))
                GVDetailErrors.PageIndex = (int)Session["DataDetailErrorCurrentPageIndex"];
            else
                Session["DataDetailErrorCurrentPageIndex"] = GVDetailErrors.PageIndex;

            // Filling gridview
            BindDataDetailErrors();
            // The grid is rebound so that the page index set above takes effect before the item
            // counter reads the selection.
            FillLblCurrentItemDataDetailErrors();
        }
        /// <summary>
        /// Used by the page buttons after they have changed
        /// Session["DataDetailErrorCurrentPageIndex"]. It selects the first row of the new page and
        /// rewrites the page label with the same zero-row rule as FillGridViewErrorDetails.
        /// </summary>
        private void FillPageGridDataDetailErrors()
        {
            // Initialize Current index of gridview
            InitializeSessionDataDetailErrors(0);

            // To fill label (Page : * / *) in ImageButton panel of gridview
            if (GVDetailErrors.Rows.Count == 0)
                LblStatusDetailDataError.Text = " Page : " + GVDetailErrors.PageIndex.ToString() + " / " + GVDetailErrors.PageCount.ToString();
            else
                LblStatusDetailDataError.Text = " Page : " + (GVDetailErrors.PageIndex + 1).ToString() + " / " + GVDetailErrors.PageCount.ToString();
            // Rewrites the item counter for the newly selected first row.
            FillLblCurrentItemDataDetailErrors();
        }
        private void FillLblCurrentItemDataDetailErrors()
        {
            // The counter is the value from Commun.GetIndex for the selected row plus one, over
            // the row count of the whole session table and not of the current page. An empty grid
            // shows "0 / 0".
            if (GVDetailErrors.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVDetailErrors, GVDetailErrors.SelectedIndex) + 1) + " / " + ((DataTable)Session["DataErrorsDetailList"]).Rows.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }
        private void InitializeSessionList()
        {
            // The table is reloaded only when Request is non-empty; otherwise the table already in
            // Session is kept and shown again.
            if (!String.IsNullOrEmpty(this.Request))
                Session["DataErrorsDetailList"] = BLL.InterfaceManager.DataErrorsListDetail("", this.Request);
        }
        /// <summary>
        /// Loads before filling so that the grid binds to the table for the current Request.
        /// </summary>
        private void FilterDataErrorsDetail()
        {
            InitializeSessionList();
            FillGridViewErrorDetails();
        }
        #endregion Initialisation

        #region Gridview

        /// <summary>
        /// Row styling and image arguments are delegated to Commun, with the profile theme passed
        /// for styling.
        /// </summary>
        protected void GVDetailErrors_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }

        /// <summary>
        /// Flips one shared session direction on each sort and stores the sorted copy back into
        /// Session, so paging, selection and export all follow the sorted order. The first sort
        /// sets "asc" and flips it at once, so the first click sorts descending and the next
        /// ascending. The direction is shared across columns, so moving to a new column continues
        /// the alternation.
        /// </summary>
        protected void GVDetailErrors_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = "asc";

            if (Session["RefSortDirection"].ToString().Equals("asc"))
                Session["RefSortDirection"] = "desc";
            else
                Session["RefSortDirection"] = "asc";

            // The sort expression is kept in Session alongside the direction.
            Session["SortExpression"] = e.SortExpression;

            DataView dv = ((DataTable)Session["DataErrorsDetailList"]).DefaultView;
            dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();

            // ToTable copies the rows in the view's sort order, so the stored table itself is
            // reordered, not only its view.
            Session["DataErrorsDetailList"] = dv.ToTable();

            // Rebinds and reselects the stored row index, which now points at whatever row sits at
            // that position after sorting.
            InitializeSessionDataDetailErrors((int)Session["DataDetailErrorCurrentIndex"]);
        }

        protected void GVDetailErrors_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Grid selection goes through the same routine as the buttons, so the session index
            // and item counter follow the clicked row.
            InitializeSessionDataDetailErrors(e.NewSelectedIndex);
        }

        #endregion Gridview

        #region ToolsbarBouttons
        /// <summary>
        /// Builds the export rows and column filters from the session table, hands them to
        /// Edition.InitDataExport with the report path, title and file name, and stores the grid in
        /// Session["GridView"]. The option window opens only when there is at least one row;
        /// otherwise an alert is shown.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<Objects.Editions.EditionData> Data = ListEdition();
            List<Objects.Editions.EditionFilter> Filters = LstFilter();
            Objects.Editions.Edition.InitDataExport(GetTitle(), Data, Filters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVDetailErrors;
            // The window URL is built from Session["SitePath"] and sent as client script through
            // the Anthem callback.
            if (Data.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }
        /// <summary>
        /// Clears the user's temporary files through Commun.ClearTemp, then returns the user name,
        /// an underscore and the page title after its last ':' and the following character. For
        /// example, a title of "Interfaces : Suivi" gives "&lt;user&gt;_Suivi". With no ':' the
        /// title loses only its first character, and the title needs at least one character after
        /// its last colon for Substring to succeed.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }
        private string GetPath()
        {
            // Maps the report file path under the site folder named in Session["SitePath"].
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Interfaces/DataDetailErrorsList.rpt");
        }
        private string GetTitle()
        {
            // For example, ProjectCode "P1" and ErrorLabel "Missing value" give "P1 : Missing
            // value".
            string Title = "";
            Title = this.ProjectCode + " : " + this.ErrorLabel;
            return Title;
        }
        private List<Objects.Editions.EditionFilter> LstFilter()
        {
            // One filter per column, named after the column with an empty value, in column order.
            List<Objects.Editions.EditionFilter> Lst = new List<Objects.Editions.EditionFilter>();
            foreach (DataColumn dr in ((DataTable)Session["DataErrorsDetailList"]).Columns)
            {
                Lst.Add(new Objects.Editions.EditionFilter(dr.ColumnName, ""));
            }
            return Lst;
        }
        /// <summary>
        /// Creates one EditionData per row of the session table, then fills DataField1 to
        /// DataField9 from the first nine columns in order. DataField10 always receives the profile
        /// theme.
        /// </summary>
        public List<Objects.Editions.EditionData> ListEdition()
        {
            List<Objects.Editions.EditionData> lst = new List<Objects.Editions.EditionData>();
            foreach (DataRow dr in ((DataTable)Session["DataErrorsDetailList"]).Rows)
            {
                Objects.Editions.EditionData d = new Objects.Editions.EditionData();
                lst.Add(d);
            }
            // iRow walks the table in step with the list, which was built in row order, so the nth
            // item receives the nth row.
            int iRow = 0, iField = 0;
            foreach (Objects.Editions.EditionData d in lst)
            {
                iField = 0;
                // iField is reset for each row, and each field takes the next column or "" once
                // the columns run out. For example, a 4-column table fills fields 1 to 4 and sets
                // 5 to 9 to "". Columns after the ninth are not exported.
                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField1 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField1 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField2 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField2 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField3 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField3 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField4 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField4 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField5 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField5 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField6 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField6 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField7 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField7 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField8 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField8 = "";

                if (iField < ((DataTable)Session["DataErrorsDetailList"]).Columns.Count)
                {
                    d.DataField9 = ((DataTable)Session["DataErrorsDetailList"]).Rows[iRow][iField].ToString();
                    iField++;
                }
                else
                    d.DataField9 = "";

                // The theme is passed in the tenth field rather than a column value.
                d.DataField10 = Profile.Theme;

                iRow++;
            }
            return lst;
        }
        private string GetFilterLabel()
        {
            // The export is given no filter label, both here and for PDF.
            return "";
        }
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        /// <summary>
        /// Moves back one page unless already on page 0; FillPageGridDataDetailErrors then selects
        /// the first row of the new page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // The current page is read from Session rather than from the grid, so this key must
            // already hold an int.
            if ((int)Session["DataDetailErrorCurrentPageIndex"] != 0)
            {
                Session["DataDetailErrorCurrentPageIndex"] = (int)Session["DataDetailErrorCurrentPageIndex"] - 1;
                FillPageGridDataDetailErrors();
            }
        }

        /// <summary>
        /// Moves forward one page unless the stored page equals PageCount - 1. For example, with 4
        /// pages a stored page of 3 does nothing and a stored page of 1 becomes 2.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["DataDetailErrorCurrentPageIndex"] != (GVDetailErrors.PageCount) - 1)
            {
                Session["DataDetailErrorCurrentPageIndex"] = (int)Session["DataDetailErrorCurrentPageIndex"] + 1;
                FillPageGridDataDetailErrors();
            }
        }

        /// <summary>
        /// Always returns to page 0 and selects its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["DataDetailErrorCurrentPageIndex"] = 0;
            FillPageGridDataDetailErrors();
        }

        /// <summary>
        /// Selects the row above within the current page only; on the first row (index 0) or with
        /// no selection (-1), nothing happens and the page does not change.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if (GVDetailErrors.SelectedIndex != 0 && GVDetailErrors.SelectedIndex != -1)
                InitializeSessionDataDetailErrors(GVDetailErrors.SelectedIndex - 1);
        }

        /// <summary>
        /// Selects the row below unless the selection is already on the last row of the current
        /// page; it does not move to the next page.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVDetailErrors.SelectedIndex != GVDetailErrors.Rows.Count - 1)
                InitializeSessionDataDetailErrors(GVDetailErrors.SelectedIndex + 1);
        }

        /// <summary>
        /// Jumps to the last page, PageCount - 1, unless already there, and selects its first row.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["DataDetailErrorCurrentPageIndex"] != (GVDetailErrors.PageCount) - 1)
            {
                Session["DataDetailErrorCurrentPageIndex"] = GVDetailErrors.PageCount - 1;
                FillPageGridDataDetailErrors();
            }
        }
        #endregion ToolsbarBoutons

        #endregion Méthodes
    }
}
