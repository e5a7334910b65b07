/*
 * Shows a project drop-down, a header describing the selected project and an action menu for that
 * project. The selected project code lives in Session["P_ProjectCode"] and is offered to web part
 * consumers through a connection provider. On the first request the drop-down is filled before the
 * header is read from it, and the labels and the update right are set up. The menu is rebuilt on
 * every request from Session["Numtraitement"], that update right and Commun.IsUpdatedProject. Menu
 * clicks generate form headers or follow-ups for the project, or open pop-up windows, each
 * depending on what already exists for it.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using BLL;
using Objects.Commun;
using Objects.Projects;
using Objects.Users;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProjectHeader : System.Web.UI.UserControl, IPartageProjectCode
    {
        protected global::Anthem.Panel PnlMenuActionPlan;
        protected global::skmMenu.Menu MnuActionPlans;
        protected global::Anthem.Panel PnlActionPlan;
        protected global::Anthem.DropDownList DrpProject;
        protected global::Anthem.Label LblProduct;
        protected global::Anthem.Label LblDataProduct;
        protected global::Anthem.Label LblResponsible;
        protected global::Anthem.Label LblDataResponsible;
        protected global::Anthem.Image ImgProject;
        protected global::Anthem.Label LblTimingFrequency;
        protected global::Anthem.Label LblDataTimingFrequency;
        protected global::Anthem.Label LblLaunchDate;
        protected global::Anthem.Label LblDataLaunchDate;
        protected global::Anthem.Label LblStatusLabel;
        protected global::Anthem.Label LblDataStatusLabel;
        /// <summary>
        /// The profile's Culture is passed to every manager call that loads projects or
        /// authorizations.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region Propriétés

        /// <summary>
        /// Kept in session so the value set on the first request still holds on later postbacks,
        /// when InitializeGlobalisation does not run. A missing entry reads as false.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if (Session["P_IsAuthorized"] != null && (bool)Session["P_IsAuthorized"])
                {
                    return true;
                }
                return false;
            }
            set
            {
                Session["P_IsAuthorized"] = value;
            }
        }
    
        #endregion
        #region Partage de variable

        /// <summary>
        /// Held in session rather than ViewState, so every control in the same session sees the
        /// same project. A missing entry reads as an empty string, not null.
        /// </summary>
        [Personalizable(false), WebBrowsable(false)]
        public String ProjectCode
        {
            get
            {
                if (Session["P_ProjectCode"] != null)
                {
                    return Session["P_ProjectCode"].ToString();

                }
                
                return "";
            }
            set
            {
                Session["P_ProjectCode"] = value;
            }
        }
#endregion
        #region Méthodes de partage

        /// <summary>
        /// Returns the control itself, so a connected web part consumer reads ProjectCode directly
        /// through the interface.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageProjectCode IPartageProjectCode()
        {
            return this;
        }

        #endregion
        #region Méthodes standard

        #region Page Load
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            // Reset on every request; only the Form and FollowUp menu commands set it back to true
            // within a request.
            Session["IsFormGenerated"] = false;
            if (!IsPostBack)
            {
                // Must run before FillHeader, which reads DrpProject.SelectedValue to load the
                // project.
                FillDrpProject();
                FillHeader();
                // Also computes IsAuthorized, which FillMenuAction below depends on. On postbacks
                // the value stored in session is used instead.
                InitializeGlobalisation();
            }

            // Runs on postbacks too, because the menu items are cleared and rebuilt on every
            // request.
            FillMenuAction();
        }
        #endregion Page Load

        private void AddSabierToControls()
        {
        }
        #endregion

        #region Méthodes spécifiques

        /// <summary>
        /// Méthode pour initializer la globalisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            LblResponsible.Text = Resources.Projects.LblProjectManager.Trim() + "&nbsp;:";
            LblProduct.Text = Resources.Projects.LblProduct + "&nbsp;:";
            LblLaunchDate.Text = Resources.Projects.LblLaunchDate + "&nbsp;:";
            LblStatusLabel.Text = Resources.Projects.LblStatus + "&nbsp;:";
            LblTimingFrequency.Text = Resources.Projects.LblTimingFrequency + "&nbsp;:";

            // Reset before checking, so a right from an earlier screen in the session does not
            // carry over. When Session["Numtraitement"] is null the list stays empty and the right
            // stays false.
            IsAuthorized = false;
            List<TreatmentAuthorization> append = new List<TreatmentAuthorization>();
            if (Session["Numtraitement"] != null)
            {
                append = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Session["Numtraitement"].ToString(), Profile.Culture);
            }
            // A single entry with code "UPDATE" grants the right. Any other codes are ignored.
            foreach (TreatmentAuthorization ObjTreatmentAuthorization in append)
            {
                if (ObjTreatmentAuthorization.AuthorizationCode == "UPDATE")
                {
                    IsAuthorized = true;
                }
            }
        }

        /// <summary>
        /// Remplir le menu courant 
        /// </summary>
        private void FillMenuAction()
        {
            MnuActionPlans.Items.Clear();
            Commun.SetStyleMnuCmd(MnuActionPlans);
            // Requires Session["SitePath"]; calling ToString on a missing entry throws. The top
            // item has no text or command, only an image, and holds the sub-items.
            MnuActionPlans.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            // The sub-item order is fixed: 0 Form, 1 FollowUp, 2 Helpers, 3 SendTo. The
            // index-based hiding below depends on that order.
            MnuActionPlans.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuForm, "Form"));
            MnuActionPlans.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuGenerateFollowUp, "FollowUp"));
            MnuActionPlans.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuHelper, "Helpers"));
            MnuActionPlans.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuSendTo, "SendTo"));
            // When Session["Numtraitement"] is null, none of the branches apply, so the whole menu
            // stays visible and enabled. Any code other than "0302" or "0404" hides it.
            if (Session["Numtraitement"] != null && Session["Numtraitement"].ToString() != "0302" && Session["Numtraitement"].ToString() != "0404")
            {
                MnuActionPlans.Items[0].Visible = false;
            }
            else if (Session["Numtraitement"] != null && Session["Numtraitement"].ToString() == "0302")
            {
                // If the project cannot be updated, the menu stays visible but is disabled.
                if (!Commun.IsUpdatedProject(ProjectCode))
                {
                    MnuActionPlans.Items[0].Enabled = false;
                }
                else
                {
                    if (IsAuthorized)
                    {
                        MnuActionPlans.Items[0].Visible = true;
                        // Under "0302" an authorized user keeps only Form and FollowUp.
                        MnuActionPlans.Items[0].SubItems[2].Visible = false;
                        MnuActionPlans.Items[0].SubItems[3].Visible = false;
                    }
                    else
                    {
                        MnuActionPlans.Items[0].Enabled = false;
                    }
                }
            }
            else if (Session["Numtraitement"] != null && Session["Numtraitement"].ToString() == "0404")
            {
                if (!Commun.IsUpdatedProject(ProjectCode))
                {
                    MnuActionPlans.Items[0].Enabled = false;
                }
                else
                {
                    if (IsAuthorized)
                    {
                        MnuActionPlans.Items[0].Visible = true;
                        // Under "0404" an authorized user keeps only Helpers and SendTo.
                        MnuActionPlans.Items[0].SubItems[0].Visible = false;
                        MnuActionPlans.Items[0].SubItems[1].Visible = false;
                    }
                    else
                    {
                        MnuActionPlans.Items[0].Enabled = false;
                    }
                }
            }
            PnlMenuActionPlan.UpdateAfterCallBack = true;

        }

        /// <summary>
        /// Charger la combo des projets
        /// </summary>
        private void FillDrpProject()
        {
            List<Project> append = new List<Project>();
            // Under code "0407" the list is built from the "AllHaveQuotas" query; all other codes
            // use "All".
            if (Session["Numtraitement"] != null && Session["Numtraitement"].ToString() == "0407")
            {
                append = ProjectManager.ProjectsList("AllHaveQuotas", "", "", "", Profile.Culture);
            }
            else
            {
                append = ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
            }
            DrpProject.Items.Clear();
            foreach (Project ObjProject in append)
            {
                DrpProject.Items.Add(new ListItem(ObjProject.ProjectLabel, ObjProject.ProjectCode));
            }
            Commun.SortDrp(DrpProject, true);
            // The shared Commun helper acts on the list after sorting. If no value is selected
            // afterwards, the first item is chosen and passed back through SetProjectValue.
            Commun.GetProjectValue(DrpProject);
            if ((String.IsNullOrEmpty(DrpProject.SelectedValue)) && DrpProject.Items.Count != 0)
            {
                DrpProject.SelectedValue = DrpProject.Items[0].Value;
                Commun.SetProjectValue(DrpProject.SelectedValue);
            }
            // With an empty list the selected value is an empty string, so ProjectCode becomes
            // empty and FillHeader clears its labels.
            ProjectCode = DrpProject.SelectedValue;
            DrpProject.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Initialiser le header
        /// </summary>
        protected void DrpProject_SelectedIndexChanged(object sender, EventArgs e)
        {
            // ProjectCode must be updated before FillMenuAction, which checks IsUpdatedProject on
            // it.
            ProjectCode = DrpProject.SelectedValue;
            FillHeader();
            Commun.SetProjectValue(DrpProject.SelectedValue);
            FillMenuAction();
            
        }

        /// <summary>
        /// Charger les informations du projet courant.
        /// </summary>
        private void FillHeader()
        {
            Project ObjProject = new Project();

            ObjProject = ProjectManager.ProjectsGet("ProjectCode", DrpProject.SelectedValue, "", Profile.Culture);
            // The image URL is built even when no project is found; it then carries empty codes.
            ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + ObjProject.ProjectCode + "&ProductCode=" + ObjProject.ProductCode;
            // An empty ProjectCode means the lookup found nothing, so all data labels are blanked
            // instead of showing values from the previous project.
            if (!String.IsNullOrEmpty(ObjProject.ProjectCode))
            {
                LblDataProduct.Text = ObjProject.ProductLabel;
                LblDataResponsible.Text = ObjProject.ProjectManagerFullName;
                LblDataLaunchDate.Text = ObjProject.LaunchDate.ToShortDateString();
                LblDataStatusLabel.Text = ObjProject.StatusLabel;
                LblDataTimingFrequency.Text = ObjProject.TimingFrequencyLabel;
            }
            else
            {
                LblDataProduct.Text = "";
                LblDataResponsible.Text = "";
                LblDataLaunchDate.Text = "";
                LblDataStatusLabel.Text = "";
                LblDataTimingFrequency.Text = "";
            }

            // Anthem only sends back controls marked for update after a callback, so each changed
            // label and the image are flagged.
            LblDataProduct.UpdateAfterCallBack = true;
            LblDataResponsible.UpdateAfterCallBack = true;
            LblDataLaunchDate.UpdateAfterCallBack = true;
            LblDataStatusLabel.UpdateAfterCallBack = true;
            ImgProject.UpdateAfterCallBack = true;
            LblDataTimingFrequency.UpdateAfterCallBack = true;
            
        }

        /// <summary>
        /// Initialiser le suivi
        /// </summary>
        private void CreateFollowUps()
        {
            // Creates follow-ups action by action for the session's project, passing the
            // "OneActionForAllPateint" mode to the manager each time.
            List<ActionBelvonia> append = ProjectManager.ActionsList("ProjectCode", ProjectCode, "", Profile.Culture);
      

            foreach (ActionBelvonia ObjActionBelvonia in append)
            {
                ProjectManager.FollowUpsManagment("OneActionForAllPateint", ObjActionBelvonia.ProjectCode, ObjActionBelvonia.ActionCode, "");
            }
        }

        /// <summary>
        /// Initialiser les formulaires
        /// </summary>
        private void CreateFormHeaders()
        {
            List<ActionBelvonia> append = new List<ActionBelvonia>();
            // This parameter value becomes the prefix of each form's reduced label.
            string append1 = CommunManager.ParametersGet("Code", "04").Value;
            
            append = ProjectManager.ActionsList("FormAction", DrpProject.SelectedValue, "", Profile.Culture);

            foreach (ActionBelvonia ObjActionBelvonia in append)
            {
                FormHeader ObjFormHeader = new FormHeader();
                // The form code is the action's sequence number, saved back onto the action before
                // the header is written.
                ObjActionBelvonia.FormCode = ObjActionBelvonia.SequenceAction.ToString();
                ProjectManager.ActionsUpdate("FormAction", ObjActionBelvonia);
                ObjFormHeader.ProjectCode = ObjActionBelvonia.ProjectCode;
                ObjFormHeader.FormCode = ObjActionBelvonia.FormCode;
                ObjFormHeader.FormLabel = ObjActionBelvonia.ActionLabel;
                // With parameter value "X" and SequenceAction 3, FormCode is "3" and ReducedLabel
                // is "X 3".
                ObjFormHeader.ReducedLabel = append1 + " " + ObjActionBelvonia.SequenceAction.ToString();
                ObjFormHeader.CreatedDate = System.DateTime.Now;
                ObjFormHeader.CreatedBy = Page.User.Identity.Name;
                ObjFormHeader.ModifiedDate = System.DateTime.Now;
                ObjFormHeader.ModifiedBy = Page.User.Identity.Name;
                ObjFormHeader.LastUpdate = System.DateTime.Now;
                // Any header with the same form code is deleted first, so generating again
                // replaces headers instead of duplicating them.
                ProjectManager.FormHeadersDelete("FormCode", ObjFormHeader);
                ProjectManager.FormHeadersInsert("Insert", ObjFormHeader);
            }

        }
        #endregion
        /// <summary>
        /// Menu des actions plans
        /// </summary>
        protected void MnuActionPlans_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            BLL.Delegate ObjDelegateFormHearder;
            BLL.Delegate ObjDelegateFollowUp;
            switch (e.CommandName)
            { 
                case "FollowUp":
                      // No forms for the project: generate at once. Forms exist but hold no data:
                      // ask for confirmation and run the delegate when confirmed. Forms hold data:
                      // refuse with an alert.
                      if (Commun.DependencyCount("00", "FORMPROJECTCODE", ProjectCode) == 0)
                        {
                            CreateFollowUps();
                        }
                        else if (Commun.DependencyCount("00", "FORMDATAPROJECTCODE", ProjectCode) == 0)
                        {
                            ObjDelegateFollowUp=new BLL.Delegate(CreateFollowUps);
                            // The "#1" placeholder in the message is replaced with the project
                            // code.
                            MessageManager.ConfirmPost(Resources.Messages.MsgConfirmGenerated.Replace("#1",ProjectCode), ObjDelegateFollowUp); 
                        }
                        else
                        {
                            MessageManager.AlertMsgPost(Resources.Messages.MsgDeniedGeneratedFollowUp.Replace( "#1",ProjectCode)); 
                        }
                        // Set whichever branch ran, including the refusal.
                        Session["IsFormGenerated"] = true;
                        break;
                case "Form":
                    if (Commun.DependencyCount("00", "FORMPROJECTCODE", ProjectCode) == 0)
                    {
                        CreateFormHeaders();
                    }
                    else if (Commun.DependencyCount("00", "FORMDATAPROJECTCODE", ProjectCode) == 0)
                    {
                        ObjDelegateFormHearder = new BLL.Delegate(CreateFormHeaders);
                        MessageManager.ConfirmPost(Resources.Messages.MsgConfirmGenerated.Replace("#1", ProjectCode), ObjDelegateFormHearder);
                    }
                    else
                    {
                        MessageManager.AlertMsgPost(Resources.Messages.MsgDeniedGeneratedForm.Replace("#1",ProjectCode ));
                    }
                    Session["IsFormGenerated"] = true;
                    break;
                case "SendTo":
                    // Writes a script that opens the send window; it requires both
                    // Session["SitePath"] and Session["CurrentSourceKey"] to be set.
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/FollowUpSend.aspx?ProjectCode=" + ProjectCode + "&Mode=SEND&InterveningKey" +  "=" + Session["CurrentSourceKey"].ToString() + "\",'FollowUpSend','left=0,top=180,width=1000,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case "Helpers":
                    // Does nothing when no project is selected. When the project cannot be
                    // updated, an alert is shown instead of the window.
                    if (!string.IsNullOrEmpty(DrpProject.SelectedValue))
                    {
                        if (Commun.IsUpdatedProject(DrpProject.SelectedValue))
                        {
                            Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProjectHelperManagement.aspx?ProjectCode=" + ProjectCode + "&InterveningKey" + "=" + Session["CurrentSourceKey"].ToString() +"\",'ProjectHelperManagement','left=300,top=200,width=475,height=305,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                        }
                        else
                        {
                            MessageManager.AlertMsgPost(Resources.Messages.LblMsgDeniedUpdateProject);
                        }
                    }
                    break;
            }
        }
    }
}
