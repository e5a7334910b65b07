/*
 * Creates a new action for one project in a pop-up window. On first load it stores the project
 * code from the query string in Session, reads the project's current maximum sequence, and fills
 * the timing modes, role lists and localized texts. Saving checks the validators, a non-empty
 * timing mode list, a project code and label uniqueness. It then builds an ActionBelvonia from the
 * form and the project, inserts it, reloads the opener page and proposes the next label.
 * ProjectCode and SequenceAction live in Session, so they must be set before FillDrpTimingMode or
 * the save handler read them.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Projects;
using BLL;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ActionNew : System.Web.UI.UserControl
    {
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.Label LblTimingMode;
        protected global::System.Web.UI.WebControls.DropDownList DrpTimingMode;
        protected global::System.Web.UI.WebControls.Label LblActionLabel;
        protected global::System.Web.UI.WebControls.TextBox TxtActionLabel;
        protected global::System.Web.UI.WebControls.RequiredFieldValidator Val1;
        protected global::System.Web.UI.WebControls.Label LblRoleSource;
        protected global::System.Web.UI.WebControls.DropDownList DrpRoleSource;
        protected global::System.Web.UI.WebControls.Label LblRoleDestination;
        protected global::System.Web.UI.WebControls.DropDownList DrpRoleDestination;
        protected global::System.Web.UI.WebControls.Label LblTimingDeadLine;
        protected global::System.Web.UI.WebControls.TextBox TxtTimingDeadLine;
        protected global::System.Web.UI.WebControls.Label LblComment;
        protected global::System.Web.UI.WebControls.TextBox TxtComment;
        protected global::Anthem.CheckBox ChkActive;
        protected global::Anthem.CheckBox ChkEchantillonFlag;
        protected global::System.Web.UI.WebControls.Label LblDetail;


        /// <summary>
        /// Casts the context profile to ProfileCommon. Its Culture chooses the French or English
        /// list texts and is passed to every BLL lookup here.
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
        /// Uses its own session keys, separate from the edit control's, so both screens keep their
        /// own project.
        /// </summary>
        public string ProjectCode
        {
            get { return Session["N_ProjectCode"] != null ? Session["N_ProjectCode"].ToString() : ""; }
            set { Session["N_ProjectCode"] = value; }
        }

        /// <summary>
        /// Returns 0 when the key is absent. A stored value that is not numeric makes
        /// Convert.ToInt32 throw. The value feeds both the proposed label and the saved action's
        /// SequenceAction.
        /// </summary>
        public Int32 SequenceAction
        {
            get { return Session["N_SequenceAction"] != null ? Convert.ToInt32(Session["N_SequenceAction"].ToString()) : 0; }
            set { Session["N_SequenceAction"] = value; }
        }

        /// <summary>
        /// The hover effects and the required-field note are reapplied on every request. The rest
        /// runs on first load only and relies on view state afterwards.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;

            if (!Page.IsPostBack)
            {
                // The 250-character limit applies only to key presses in the browser. The save
                // handler copies TxtComment as it is.
                this.TxtComment.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                // Without a ProjectCode in the query string, the code left in Session by an
                // earlier request is reused, or "" if there is none. ActionGet and
                // FillDrpTimingMode below both read it, so this assignment must come first.
                if (Request.QueryString["ProjectCode"] != null)
                    this.ProjectCode = Request.QueryString["ProjectCode"].ToString();
                Objects.Projects.ActionBelvonia actionMax = new ActionBelvonia();
                // The sequence number proposed for the next action is read from the project's
                // current maximum.
                actionMax = BLL.ProjectManager.ActionGet("MaxSequence", ProjectCode, "", Profile.Culture);
                this.SequenceAction = actionMax.SequenceAction;
                Objects.Commun.Commun.TextBoxNumerique(this.TxtTimingDeadLine);
               
                FillDrpTimingMode();
                FillDrps();
                InitializationGlobalisation();
                TxtActionLabel.Focus();
            }
        }

        /// <summary>
        /// Reloads the project so the timing modes can be filtered by its TimingFrequencyCode. The
        /// same call also drives the sample checkbox's visibility.
        /// </summary>
        private void FillDrpTimingMode()
        {
            Objects.Projects.Project project = new Project();
            project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            System.Data.DataTable tb = new DataTable();
            tb = BLL.ProjectManager.ActionsList("TimingModeCode", ProjectCode, project.TimingFrequencyCode);
            this.DrpTimingMode.DataSource = tb;
            this.DrpTimingMode.DataValueField = "Code";
            // Only the exact culture "FR" shows LabelFr. Any other culture, including an empty
            // one, shows LabelEn.
            if (Profile.Culture == "FR")
                this.DrpTimingMode.DataTextField = "LabelFr";
            else
                this.DrpTimingMode.DataTextField = "LabelEn";
            this.DrpTimingMode.DataBind();
            // Parameter "04" supplies the label prefix. For example, prefix "Action" with sequence
            // 7 proposes "Action 7".
            string label = BLL.CommunManager.ParametersGet("Code", "04").Value;
            // The proposed label is a stored prefix followed by the sequence number; it overwrites
            // any label typed by the user whenever this runs.
            this.TxtActionLabel.Text = label + " " + this.SequenceAction.ToString();
            // The sample checkbox is shown only when ProportioningTypeCode is exactly "1". Setting
            // UpdateAfterCallBack sends that visibility on Anthem callbacks as well.
            if (project.ProportioningTypeCode == "1")
                this.ChkEchantillonFlag.Visible = true;
            else
                this.ChkEchantillonFlag.Visible = false;
            this.ChkEchantillonFlag.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Both role lists come from the same ROLE reference. They are sorted before the defaults
        /// are chosen, so the preselection depends on values, not positions.
        /// </summary>
        private void FillDrps()
        {
            Objects.Commun.Commun.FillDrp("ROLE", this.DrpRoleSource, Profile.Culture);
            Objects.Commun.Commun.FillDrp("ROLE", this.DrpRoleDestination, Profile.Culture);
            Objects.Commun.Commun.SortDrp(DrpRoleSource, true);
            Objects.Commun.Commun.SortDrp(DrpRoleDestination, true);
            // Default roles are preselected only when those codes exist in the list, since setting
            // an absent value would throw.
            if(this.DrpRoleSource.Items.FindByValue("4")!=null)
                this.DrpRoleSource.SelectedValue = "4";
            if (this.DrpRoleDestination.Items.FindByValue("3") != null)
                this.DrpRoleDestination.SelectedValue = "3";
        }

        /// <summary>
        /// Runs on every request, postbacks included, because Page_Load calls it before the
        /// IsPostBack test.
        /// </summary>
        private void AddSabierToControls()
        {           
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }

        /// <summary>
        /// Runs on first load only. The localized texts then persist through view state.
        /// </summary>
        private void InitializationGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            this.LblActionLabel.Text = Resources.Projects.LblActionlabel;
            this.LblRoleSource.Text = Resources.Projects.LblRoleSourceLabel;
            this.LblRoleDestination.Text = Resources.Projects.LblRoleDestinationLabel;
            this.LblTimingMode.Text = Resources.Projects.LblTimingModeLabel;
            this.LblTimingDeadLine.Text = Resources.Projects.LblTimingDeadLineLabel;
            this.LblComment.Text = Resources.Projects.LblComment;
            this.ChkEchantillonFlag.Text = Resources.Projects.LblEchantillon;
            this.ChkActive.Text = Resources.Projects.LblActionActive;
        }

        /// <summary>
        /// Page.IsValid requires Val1 to pass, so an empty label stops the save. An empty
        /// ProjectCode also stops it, but shows no message.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                // An empty timing mode list means no action can be created for this project, and
                // the user is told so.
                if (DrpTimingMode.Items.Count != 0)
                {
                    if (!String.IsNullOrEmpty(ProjectCode))
                    {
                        // Labels must be unique within the project; a duplicate shows the
                        // existing-data message and nothing is saved.
                        if (!BLL.ProjectManager.ActionsCount("ActionLabel", ProjectCode, "", this.TxtActionLabel.Text))
                        {
                            Objects.Projects.Project project = new Project();
                            // The project is read again so that its timing frequency code and
                            // label are copied onto the action, rather than taken from the form.
                            project = BLL.ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
                            ActionBelvonia action = new ActionBelvonia();
                            // The action code is taken from a shared counter, so each insert
                            // consumes a new number.
                            action.ActionCode = BLL.CommunManager.CountersAllocNum("ACTIONCODE").ToString();
                            // The new code is stored in Session before the insert, so it is set
                            // even if ActionsInsert then fails.
                            Session["ActionSelectedKey"] = action.ActionCode;
                            action.ProjectCode = ProjectCode;
                            action.ActionLabel = this.TxtActionLabel.Text;
                            // This is the sequence read on first load or after the previous save,
                            // the same number shown in the proposed label.
                            action.SequenceAction = this.SequenceAction;
                            action.FormCode = "";
                            action.Comment = TxtComment.Text;
                            action.TimingFrequencyCode = project.TimingFrequencyCode;
                            action.TimingFrequencyLabel = project.TimingFrequencyLabel;
                            action.TimingModeCode = this.DrpTimingMode.SelectedValue;
                            action.TimingModeLabel = DrpTimingMode.SelectedItem.Text;
                            // An empty deadline leaves TimingDeadLineCode at its default.
                            // Non-numeric text makes Convert.ToInt32 throw and nothing is
                            // inserted.
                            if (!string.IsNullOrEmpty(this.TxtTimingDeadLine.Text))
                                action.TimingDeadLineCode = Convert.ToInt32(this.TxtTimingDeadLine.Text);
                            action.RoleSourceCode = DrpRoleSource.SelectedValue;
                            action.RoleSourceLabel = DrpRoleSource.SelectedItem.Text;
                            action.RoleDestinationCode = DrpRoleDestination.SelectedValue;
                            action.RoleDestinationLabel = DrpRoleDestination.SelectedItem.Text;
                            // New actions are always created with generation type "01" and an
                            // empty form code, so saving them from the edit screen does not
                            // regenerate follow-ups until a form is set.
                            action.GenerationTypeCode = "01";
                            // Both checkboxes are saved as the strings "1" and "0", not as
                            // booleans.
                            if (ChkActive.Checked)
                                action.ActivityFlagCode = "1";
                            else
                                action.ActivityFlagCode = "0";
                            if (ChkEchantillonFlag.Checked)
                                action.EchantillonFlagCode = "1";
                            else
                                action.EchantillonFlagCode = "0";
                            
                            // Each timestamp calls DateTime.Now separately, so the three values
                            // can differ slightly.
                            action.CreatedDate = DateTime.Now;
                            action.CreatedBy = this.Page.User.Identity.Name;
                            action.ModifiedDate = DateTime.Now;
                            action.ModifiedBy =  this.Page.User.Identity.Name;
                            action.LastUpdate = DateTime.Now;

                            BLL.ProjectManager.ActionsInsert("Insert", action);
                            // Reassigning the opener's location to itself reloads the parent page,
                            // so it lists the new action.
                            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                            // After insert the sequence is re-read and the form refilled so the
                            // next proposed label follows the new action; the comment is cleared
                            // but the other fields keep their values.
                            Objects.Projects.ActionBelvonia actionMax = new ActionBelvonia();
                            actionMax = BLL.ProjectManager.ActionGet("MaxSequence", ProjectCode, "", Profile.Culture);
                            this.SequenceAction = actionMax.SequenceAction;
                            // FillDrpTimingMode rebinds the timing modes and rewrites
                            // TxtActionLabel with the refreshed sequence.
                            FillDrpTimingMode();
                            TxtComment.Text = "";
                        }
                        else
                            BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgExistData);
                    }
                }
                else
                {
                    // This message is shown when the project's timing frequency yields no timing
                    // modes.
                    BLL.MessageManager.AlertMsgPost(Resources.Messages.MsgCannotAddedAction);
                }
            }
        }

        /// <summary>
        /// Closes the window in the browser. Nothing is saved, and the Session values stay as they
        /// are.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// Changing the timing mode resets the label to the proposed default, discarding any typed
        /// label.
        /// </summary>
        protected void DrpTimingMode_SelectedIndexChanged(object sender, EventArgs e)
        {
            string label = BLL.CommunManager.ParametersGet("Code", "04").Value;
            this.TxtActionLabel.Text = label + " " + this.SequenceAction.ToString();
        }


    }
}
