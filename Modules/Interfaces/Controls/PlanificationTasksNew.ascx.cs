/*
 * Lets the user choose one project or all projects plus an optional begin and end date, then sends
 * an "Insert" request through InterfaceManager.TaskTreatments. The first load fills the project
 * dropdown, skins both date pickers for the profile's theme and culture, and sets the tooltips and
 * labels. Save checks the dates, turns an empty date into the string "NULL" and the "ALL" choice
 * into "%", then reloads the opener window. Cancel closes the window through client script.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using Anthem;
using BLL;
using Objects.Interfaces;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Interfaces.Controls
{
    using Commun = Objects.Commun.Commun;
    public class Modules_Interfaces_Controls_PlanificationTasksNew : System.Web.UI.UserControl
    {
        #region Controles
        protected Anthem.ImageButton ImgBtnSave;
        protected Anthem.ImageButton ImgBtnCancel;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblBeginDate;
        protected Privetec.Web.Controls.DatePicker DTPBeginDate;
        protected Anthem.Label LblEndDate;
        protected Privetec.Web.Controls.DatePicker DTPEndDate;
        protected Anthem.DropDownList DrpProject;
        protected Anthem.Panel PnlPatient;
        protected Anthem.Label LblDetail;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlNewTask;
        #endregion

        #region Methodes d'objets
        protected ProfileCommon Profile
        {
            get{return (ProfileCommon)Context.Profile;}
        }
        protected ASP.global_asax ApplicationInstance
        {
            get{return (ASP.global_asax)Context.ApplicationInstance;}
        }
        #endregion

        #region Events
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, so the required-field note is always
            // shown.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            // Setup runs only on the first request because FillDrpProject clears the dropdown and
            // would otherwise wipe the user's choice on each postback.
            if (!IsPostBack)
            {
                FillDrpProject();
                Commun.ApplySkinToCalendar(DTPBeginDate, Profile.Theme, Profile.Culture);
                Commun.ApplySkinToCalendar(DTPEndDate, Profile.Theme, Profile.Culture);
                IntializeGlobalization();
            }
        }

        public void IntializeGlobalization()
        {
            //ToolTip
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);

            //Entete
            LblBeginDate.Text = Resources.Interfaces.LblBeginPeriode + " : ";
            LblEndDate.Text = Resources.Interfaces.LblEndingPeriode + " : ";

        }

        protected void ImgBtnCancel_Click(Object sender, ImageClickEventArgs e)
        {
            // The script runs in the browser after the Anthem callback returns and closes the
            // window.
            Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }

        protected void ImgBtnSave_Click(Object sender, ImageClickEventArgs e)
        {
            //Controle
            if (DTPBeginDate.TextValue != "" && Commun.IsDate(DTPBeginDate.TextValue) != true)
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPBeginDate.TextValue));
                return;
            }
            if (DTPEndDate.TextValue != "" && Commun.IsDate(DTPEndDate.TextValue) != true)
            {
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgInvalidDate.Replace("#1", DTPEndDate.TextValue));
                return;
            }

            string BeginningDate;
            // Once the checks above pass, any non-empty value is a valid date, so this test only
            // separates empty from filled. An empty value is passed as the literal string "NULL".
            if (DTPBeginDate.TextValue != "" && Commun.IsDate(DTPBeginDate.TextValue))
                BeginningDate = DTPBeginDate.TextValue;
            else
                BeginningDate = "NULL";

            string EndDate;
            if (DTPEndDate.TextValue != "" && Commun.IsDate(DTPEndDate.TextValue))
                EndDate = DTPEndDate.TextValue; 
            else
                EndDate = "NULL";

            // "ALL" is the value of the filter item added in FillDrpProject, and it is sent as "%"
            // instead of a project code.
            if (DrpProject.SelectedValue == "ALL")
                InterfaceManager.TaskTreatments("Insert", "%", BeginningDate, EndDate,  Page.User.Identity.Name);
            else
                InterfaceManager.TaskTreatments("Insert", DrpProject.SelectedValue, BeginningDate, EndDate, Page.User.Identity.Name);

            // Setting the opener's location to itself reloads the parent page.
            Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
        }
        #endregion

        #region Methodes
        private void FillDrpProject()
        {
            List<Project> Projects = new List<Project>();
            Projects = ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
            DrpProject.Items.Clear();
            // The "ALL" item is added before SortDrp runs, so the sort decides where it appears.
            DrpProject.Items.Add(new System.Web.UI.WebControls.ListItem(Resources.Commun.FilterAll, "ALL"));
            foreach (Project project in Projects)
                DrpProject.Items.Add(new System.Web.UI.WebControls.ListItem(project.ProjectLabel, project.ProjectCode));
            Commun.SortDrp(DrpProject, true);

            Commun.GetProjectValue(DrpProject);
            // If no project is selected after GetProjectValue and the list has items, the first
            // item after sorting is chosen and stored through SetProjectValue.
            if (String.IsNullOrEmpty(DrpProject.SelectedValue) && DrpProject.Items.Count != 0)
            {
                DrpProject.SelectedValue = DrpProject.Items[0].Value;
                Commun.SetProjectValue(DrpProject.SelectedValue);
            }
            // Anthem sends the rebuilt dropdown back to the page in the callback response.
            DrpProject.UpdateAfterCallBack = true;
        }
        #endregion
    }
}
