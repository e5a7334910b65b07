/*
 * A web user control that shows a call-center header: a project, source, destination and patient
 * selector, the project's picture, product and status, and a one-entry action menu. The current
 * selections are kept in session state through the IPartageCallCenter properties, and the control
 * hands itself to Web Parts consumers as a connection provider so they can read those values. On
 * the first request it fills the project list, then the header, then the labels and the
 * authorization flag, then source, destination and patient, in that order, because each list query
 * reads the selection made before it. A change in one selector refills only the lists that depend
 * on it and rebuilds the menu. Anthem UpdateAfterCallBack flags mark which controls are redrawn
 * after a callback.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

using Modules.Projects.WebUI;

using Objects.Projects;
using Objects.Users;
using Objects.Commun;
using BLL;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_CallCenterHeader : System.Web.UI.UserControl, IPartageCallCenter
    {
        #region IPartageCallCenter Members

        /// <summary>
        /// Session-backed flag that returns false when the key was never set.
        /// InitializeGlobalisation sets it, and FillMenuFollowUpsManagment reads it to decide
        /// whether the menu is enabled.
        /// </summary>
        public Boolean IsAuthorized
        {
            get { return (Session["P_IsAuthorized"] == null ? false : Convert.ToBoolean(Session["P_IsAuthorized"])); }
            set { Session["P_IsAuthorized"] = value; }
        }
        
        
        /// <summary>
        /// This property and the five after it store their value in session under a "P_" key and
        /// return an empty string when the key is absent. That way the values survive postbacks and
        /// any code in the same session that reads those keys sees them.
        /// </summary>
        public string ProjectCode
        {
            get { return (Session["P_ProjectCode"] == null ? "" : Session["P_ProjectCode"].ToString()); }
            set { Session["P_ProjectCode"] = value; }
        }

        public string PatientCode
        {
            get { return (Session["P_PatientCode"] == null ? "" : Session["P_PatientCode"].ToString()); }
            set { Session["P_PatientCode"] = value; }
        }


        public string SourceKey
        {
            get { return (Session["P_SourceKey"] == null ? "" : Session["P_SourceKey"].ToString()); }
            set { Session["P_SourceKey"] = value; }
        }

        public string DestinationKey
        {
            get { return (Session["P_DestinationKey"] == null ? "" : Session["P_DestinationKey"].ToString()); }
            set { Session["P_DestinationKey"] = value; }
        }

        public string SourceLabel
        {
            get { return (Session["P_SourceLabel"] == null ? "" : Session["P_SourceLabel"].ToString()); }
            set { Session["P_SourceLabel"] = value; }
        }

        public string DestinationLabel
        {
            get { return (Session["P_DestinationLabel"] == null ? "" : Session["P_DestinationLabel"].ToString()); }
            set { Session["P_DestinationLabel"] = value; }
        }

        

        #endregion

        //*** PROVIDER CONNEXION ***//
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public IPartageCallCenter IPartageCallCenter()
        {
            // The control itself is the provider, so a connected consumer reads the session-backed
            // properties above through this instance.
            return this;
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            // The lists are filled only on the first request. On postbacks the change handlers
            // below refill only what a given change affects.
            if (!IsPostBack)
            {
                // The order matters. The header and the source query read
                // DrpProject.SelectedValue, the menu needs IsAuthorized from
                // InitializeGlobalisation, and the destination query filters on the selected
                // source.
                FillDrpProject();
                FillHeader();
                InitializeGlobalisation();
                FillDrpSource();
                FillDrpDestination();
                FillDrpPatient();
                FillMenuFollowUpsManagment();

            }
        }

        private void AddSabierToControls()
        {

        }

        private void InitializeGlobalisation()
        {
            LblProduct.Text = Resources.Projects.LblProduct + " : ";
            LblProject.Text = Resources.Projects.LblProjet + " : ";
            LblSource.Text = Resources.Projects.LblRoleSourceLabel + " : ";
            LblDestination.Text = Resources.Projects.LblRoleDestinationLabel + " : ";
            LblStatusLabel.Text = Resources.Projects.LblStatus + " : ";

            LblPatient.Text = Resources.Projects.LblPatient + " : ";


            // The flag is reset before the loop so a value left in session from earlier does not
            // carry over. It becomes true if any returned authorization has the code "UPDATE",
            // however many other entries are listed.
            IsAuthorized = false;

            List<Objects.Users.TreatmentAuthorization> ListTreatmentAutho = new List<Objects.Users.TreatmentAuthorization>();

            ListTreatmentAutho = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.CALLCENTERTREAT, Profile.Culture);

            foreach (TreatmentAuthorization treatmentAuthorization in ListTreatmentAutho)
            {
                if (treatmentAuthorization.AuthorizationCode == "UPDATE")
                {

                    IsAuthorized = true;
                }

            }

        }


        private void FillDrpProject()
        {
            List<Project> pProjectList = new List<Project>();
            pProjectList = ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);

            DrpProject.Items.Clear();

            foreach (Project Project in pProjectList)
                DrpProject.Items.Add(new ListItem(Project.ProjectLabel, Project.ProjectCode));

            // The list is sorted before Commun.GetProjectValue works on the selection. ProjectCode
            // is then copied from whatever item ends up selected.
            Commun.SortDrp(DrpProject, true);
            Commun.GetProjectValue(DrpProject);
            ProjectCode = DrpProject.SelectedValue;

        }
        protected void DrpProject_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // ProjectCode is updated first because the menu rebuild at the end passes it to
            // ProjectHelperCount.
            ProjectCode = DrpProject.SelectedValue;
            FillDrps();
            FillHeader();

            Commun.SetProjectValue(DrpProject.SelectedValue);
            FillMenuFollowUpsManagment();

           


        }

        private void FillHeader()
        {
            Project ProjectHeader = new Project();
            // The project is fetched by the selected code. The image URL passes the fetched
            // project and product codes to ParameterPhoto.aspx as query parameters.
            ProjectHeader = ProjectManager.ProjectsGet("ProjectCode", DrpProject.SelectedValue, "", Profile.Culture);

            ImgProject.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode="
                                                    + ProjectHeader.ProjectCode + "&ProductCode=" + ProjectHeader.ProductCode;

            LblDataProduct.Text = ProjectHeader.ProductLabel;
            LblDataStatusLabel.Text = ProjectHeader.StatusLabel;

            LblDataProduct.UpdateAfterCallBack = true;
            LblDataStatusLabel.UpdateAfterCallBack = true;
            ImgProject.UpdateAfterCallBack = true;
        }

        private void FillDrpSource()
        {
            User User = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            // FollowUpFlagCode chooses the query. With "0" the "SourceKey" list is used, with "1"
            // the "AllSourceKey" list, and with any other value the existing items are kept. If a
            // query returns a DataSet with no tables, the method returns at once, which also skips
            // the fallback entry, the selection logic and the session properties below.
            if (User.FollowUpFlagCode == "0")
            { 
           
            DataSet DataFollowUpList = new DataSet();
            DataFollowUpList = ProjectManager.FollowUpList("SourceKey", 0, DrpProject.SelectedValue, "", "", "", "", "", "", "", "",
                                                                             "", "", "", "", "", "", "", "", DateTime.Now, DateTime.Now, DateTime.Now,
                                                                             "", "", "", "", "", "", "", "", "", 0, "", "");
            if (DataFollowUpList.Tables.Count == 0)
                return;

           
                DrpSource.Items.Clear();
                foreach (DataRow Row in DataFollowUpList.Tables[0].Rows)
                    DrpSource.Items.Add(new ListItem(Row["SourceInformation"].ToString(), Row["SourceKey"].ToString()));
            
            }
            else if (User.FollowUpFlagCode == "1")
            {


                DataSet DataAllFollowUpList = new DataSet();
                DataAllFollowUpList = ProjectManager.FollowUpList("AllSourceKey", 0, DrpProject.SelectedValue, "", "", "", "", "", "", "", "",
                                                                                 "", "", "", "", "", "", "", "", DateTime.Now, DateTime.Now, DateTime.Now,
                                                                                 "", "", "", "", "", "", "", "", "", 0, "", "");
                if (DataAllFollowUpList.Tables.Count == 0)
                    return;


                DrpSource.Items.Clear();
                foreach (DataRow Row in DataAllFollowUpList.Tables[0].Rows)
                    DrpSource.Items.Add(new ListItem(Row["SourceInformation"].ToString(), Row["SourceKey"].ToString()));

            }
            Commun.SortDrp(DrpSource, true);

            // When no rows were added, the user's own intervening entry becomes the only item, so
            // a selection can still be made.
            if (DrpSource.Items.Count == 0)
                DrpSource.Items.Add(new ListItem(User.InterveningName, User.InterveningKey));

            // The selection follows a fixed precedence. The session's current source key wins if
            // it is in the list (handled by Commun.GetSourceValue); otherwise the user's own key
            // is used, and otherwise the first item. Example: items A and B, session key C, user
            // key B means B is selected and stored through SetSourceValue.
            if (!String.IsNullOrEmpty(Session["CurrentSourceKey"].ToString()) && DrpSource.Items.FindByValue(Session["CurrentSourceKey"].ToString()) != null)
                Commun.GetSourceValue(DrpSource);
            else if (DrpSource.Items.FindByValue(User.InterveningKey) != null)
            {
                DrpSource.SelectedValue = User.InterveningKey;
                Commun.SetSourceValue(User.InterveningKey);
            }
            else if (DrpSource.Items.Count > 0)
            {
                DrpSource.SelectedValue = DrpSource.Items[0].Value;
                Commun.SetSourceValue(DrpSource.Items[0].Value);
            }

            DrpSource.UpdateAfterCallBack = true;
            // The shared properties take the final selection, whichever branch chose it.
            SourceKey = DrpSource.SelectedValue;
            SourceLabel = DrpSource.SelectedItem.Text;
        }

        private void FillDrpDestination()
        {
            DataSet DataFollowUpList = new DataSet();

            // The trimmed source selection is the filter, so the destinations depend on the
            // current source. This is why the destination list must be refilled after every source
            // change.
            DataFollowUpList = ProjectManager.FollowUpList("DestinationKey", 0, DrpProject.SelectedValue, "", "", "", "", "", DrpSource.SelectedValue.Trim(), "", "", "",
                                                                             "", "", "", "", "", "", "", DateTime.Now, DateTime.Now, DateTime.Now,
                                                                            "", "", "", "", "", "", "", "", "", 0, "", "");

            DrpDestination.Items.Clear();
            foreach (DataRow Row in DataFollowUpList.Tables[0].Rows)
                DrpDestination.Items.Add(new ListItem(Row["DestinationInformation"].ToString(), Row["DestinationKey"].ToString()));

            Commun.SortDrp(DrpDestination, true);

            // The "All" entry is inserted after sorting so it stays at the top. Its value "%" is
            // what DestinationKey receives when it is chosen.
            DrpDestination.Items.Insert(0, new ListItem(Resources.Projects.LblAll, "%"));

            Commun.GetDestinationValue(DrpDestination);

            DestinationKey = DrpDestination.SelectedValue;


            DrpDestination.UpdateAfterCallBack = true;
        }

        private void FillDrpPatient()
        {
            User CurrentUser = new User();
            CurrentUser = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
                     

            // Only the "All" entry with the value "%" is added here, and the list is disabled so
            // the user cannot change the choice.
            DrpPatient.Items.Clear();

            DrpPatient.Items.Insert(0, new ListItem(Resources.Projects.LblAll, "%"));

            Commun.GetPatientValue(DrpPatient);

            PatientCode = DrpPatient.SelectedValue;
            DrpPatient.Enabled = false;               

            DrpPatient.UpdateAfterCallBack = true;
        }

        private void FillDrps()
        {
            // Source comes first because the destination query reads the refreshed source
            // selection, and patient follows.
            FillDrpSource();
            FillDrpDestination();
            FillDrpPatient();
        }
        protected void DrpSource_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // A new source invalidates the destination list, so that list is rebuilt before the
            // new source is stored in session and in the properties.
            FillDrpDestination();
            FillDrpPatient();
            Commun.SetSourceValue(DrpSource.SelectedValue);
            SourceKey = DrpSource.SelectedValue;
            SourceLabel = DrpSource.SelectedItem.Text;
            FillMenuFollowUpsManagment();
        }

        protected void DrpDestination_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // DestinationLabel is set only here, not when the destination list is filled.
            FillDrpPatient();
            Commun.SetDestinationValue(DrpDestination.SelectedValue);
            DestinationKey = DrpDestination.SelectedValue;
            DestinationLabel = DrpDestination.SelectedItem.Text;
        }



        protected void DrpPatient_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            Commun.SetPatientValue(DrpPatient.SelectedValue);
            PatientCode = DrpPatient.SelectedValue;
        }


        #region WorkFlow
        private void FillMenuFollowUpsManagment()
        {

            // The menu is rebuilt from scratch on each call: one top item showing an arrow image,
            // with a single sub-item whose command is "SendTo".
            MnuCallCenterHeader.Items.Clear();
            Commun.SetStyleMnuCmd(MnuCallCenterHeader);

            MnuCallCenterHeader.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

            MnuCallCenterHeader.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Projects.MnuReciveOf, "SendTo"));

            // The top item is enabled only when all three conditions hold:
            // Commun.IsUpdatedProjectCallCenter accepts the project, the user holds the UPDATE
            // authorization, and ProjectHelperCount returns true for this project and source. In
            // every other case it is disabled.
            if (Commun.IsUpdatedProjectCallCenter(DrpProject.SelectedValue))
            {

                if (IsAuthorized && BLL.ProjectManager.ProjectHelperCount("ExistHelperKey", ProjectCode, "", DrpSource.SelectedValue))
                {
                    MnuCallCenterHeader.Items[0].Enabled = true;

                }
                else
                {
                    MnuCallCenterHeader.Items[0].Enabled = false;
                }

            }
            else
            {
                MnuCallCenterHeader.Items[0].Enabled = false;
            }
            // The whole panel is flagged so the rebuilt menu is redrawn after a callback.
            PnlCallCenterHeader.UpdateAfterCallBack = true;

        }

        protected void MnuCallCenterHeader_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // Only the "SendTo" command is handled; any other command name does nothing.
            switch (e.CommandName)
            {
                case "SendTo":

                    // Writes a script that opens FollowUpSend.aspx in a fixed-size popup. The URL
                    // carries the selected project, Mode=RECIVE and the selected source as
                    // InterveningKey, under the site path taken from session.
                    Response.Write("<body><script>" +
                "gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/FollowUpSend.aspx?ProjectCode=" + DrpProject.SelectedValue + "&Mode=RECIVE&InterveningKey=" + DrpSource.SelectedValue
                + "\",'FollowUpSend','left=0,top=180,width=1000,height=450,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');" +
                "" + "</script></body>");
                    break;
            }
        }
        #endregion



        #region Global zone
        /// <summary>
        /// Typed access to the profile. Its Culture value is passed to every manager call in this
        /// control to localize the results.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

        /// <summary>
        /// Typed access to the running application instance, cast to the site's global class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        #endregion


    }
}
