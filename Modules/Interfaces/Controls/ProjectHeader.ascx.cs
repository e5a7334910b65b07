/*
 * Shows a project picker with the chosen project's product, manager, launch date, status and
 * image. On first load it fills the drop-down from the "All" project list, settles on a selection,
 * renders the details and then derives an update-authorization flag. The selected project code and
 * that flag are kept in session rather than in the control, so a consumer web part wired through
 * the provider method reads the same values after callbacks. Changing the selection updates the
 * session code, redraws the details and persists the choice through Commun.
 */
#region Using

using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using Objects.Commun;
using Objects.Users;
using Objects.Projects;
using Objects.Interfaces;

#endregion

namespace Modules.Interfaces.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Interfaces_Controls_ProjectHeader : System.Web.UI.UserControl, IPartageInterfaceProjectCode
    {
        #region Controls
        protected Anthem.Panel PnlData;
        protected Anthem.DropDownList DrpProject;
        protected Anthem.Label LblProduct;
        protected Anthem.Label LblDataProduct;
        protected Anthem.Label LblResponsible;
        protected Anthem.Label LblDataResponsible;
        protected Anthem.Image ImgProject;
        protected Anthem.Label LblLaunchDate;
        protected Anthem.Label LblDataLaunchDate;
        protected Anthem.Label LblStatusLabel;
        protected Anthem.Label LblDataStatusLabel;
        #endregion
        #region ProfileCommon About current user

        /// <summary>
        /// Provide profile of current user context
        /// </summary>
        protected new ProfileCommon Profile { get { return (ProfileCommon)base.Context.Profile; } }

        #endregion

        #region Application about all web application

        /// <summary>
        /// Provide context of the application
        /// </summary>
        protected new ASP.global_asax ApplicationInstance { get { return (ASP.global_asax)base.Context.ApplicationInstance; } }

        #endregion

        #region IPartageInterface

        /// <summary>
        /// Backed by session, so a missing key reads as false and the user is treated as
        /// unauthorized until the flag is computed.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if (this.Session["P_IsAuthorized"] == null) return false;
                return (bool)this.Session["P_IsAuthorized"];
            }
            set { this.Session["P_IsAuthorized"] = value; }
        }

        [Personalizable(false),WebBrowsable(false)]
        public string ProjectCode
        {
            get {
                // Returns an empty string rather than null when no project has been chosen yet,
                // for example before the first load or when the project list is empty.
                if (this.Session["P_ProjectCode"] == null) return "";
                return this.Session["P_ProjectCode"].ToString(); 
            }
            set { this.Session["P_ProjectCode"] = value; }
        }

        /// <summary>
        /// Returns this control itself, so a connected consumer reads the session-backed
        /// ProjectCode and IsAuthorized values.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]  //the provider interface.   
        public IPartageInterfaceProjectCode IPartageInterfaceProjectCode()
        {
            //return the current instance from the provider class to the consumer class, 
            //so that consumer webpart will have the this instance object.  
            return this;
        } 
        #endregion

        #region Events

        protected void Page_Load(System.Object sender
                                        , System.EventArgs e)
        {
            AddSabierToControls();
            // Only the first request builds the list and labels. Later postbacks and callbacks
            // keep the drop-down state, and the selection-change handler refreshes the details.
            if (!IsPostBack)
            {
                // FillDrpProject must run before FillHeader, because FillHeader looks up the
                // project from DrpProject.SelectedValue.
                FillDrpProject();
                FillHeader();
                InitializeGlobalisation();
            }
        }

        /// <summary>
        /// This method add Sabier element script to the desired asp controls
        /// </summary>
        private void AddSabierToControls()
        {
        }

        private void InitializeGlobalisation()
        {
            // Each caption gets a non-breaking space and a colon, for example "Status&nbsp;:".
            // Only the manager caption is trimmed first.
            LblResponsible.Text = Resources.Projects.LblProjectManager.Trim() + "&nbsp;:";
            LblProduct.Text = Resources.Projects.LblProduct + "&nbsp;:";
            LblLaunchDate.Text = Resources.Projects.LblLaunchDate + "&nbsp;:";
            LblStatusLabel.Text = Resources.Projects.LblStatus + "&nbsp;:";
            
            //Authorizations 
            IsAuthorized = false;
            List<TreatmentAuthorization> otreatmentAuthorizationList = new List<TreatmentAuthorization>();
            // Without a Numtraitement value in session the list stays empty, and IsAuthorized
            // remains false.
            if (Session["Numtraitement"] != null)
            {
                otreatmentAuthorizationList = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Session["Numtraitement"].ToString(), Profile.Culture);
            }
            foreach (TreatmentAuthorization oTreatmentAuthorization in otreatmentAuthorizationList)
            {
                // Any single entry with code "UPDATE" grants the flag. Duplicates or other codes
                // change nothing.
                if (oTreatmentAuthorization.AuthorizationCode == "UPDATE") IsAuthorized = true;
            }
        }
       
        private void FillDrpProject()
        {
            List<Project> oProjectList = new List<Project>();
            // Show all projects regardless of the profile
            oProjectList = BLL.ProjectManager.ProjectsList("All", "", "", "", Profile.Culture);
            DrpProject.Items.Clear();
            foreach (Project oProject in oProjectList)
            {
                DrpProject.Items.Add(new ListItem(oProject.ProjectLabel, oProject.ProjectCode));
            }
            Commun.SortDrp(DrpProject, true);
            Commun.GetProjectValue(DrpProject);

            // If no selection is set after Commun.GetProjectValue, the first item of the sorted
            // list is chosen and persisted. An empty list leaves ProjectCode as "".
            if (string.IsNullOrEmpty(DrpProject.SelectedValue) && DrpProject.Items.Count != 0) 
            {
                DrpProject.SelectedValue = DrpProject.Items[0].Value;
                Commun.SetProjectValue(DrpProject.SelectedValue);
            }
            ProjectCode = DrpProject.SelectedValue;
            // Anthem re-renders the drop-down in the callback response.
            DrpProject.UpdateAfterCallBack = true;
        }
        
        
        protected void DrpProject_SelectedIndexChanged(System.Object sender
                                                     , System.EventArgs e)
        {
            // Session is updated first so connected consumers see the new code. FillHeader itself
            // reads the drop-down directly.
            ProjectCode = DrpProject.SelectedValue;
            FillHeader();
            Commun.SetProjectValue(DrpProject.SelectedValue);
        }

        #endregion

        #region Fonctions

        private void FillHeader()
        {
            Project oProject = new Project();
            oProject = BLL.ProjectManager.ProjectsGet("ProjectCode", DrpProject.SelectedValue, "", Profile.Culture);
            // The image URL is built even when the lookup returns no project, in which case it
            // carries empty codes.
            ImgProject.ImageUrl = "~/Modules/Commun/WebUI/" + "ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + oProject.ProjectCode + "&ProductCode=" + oProject.ProductCode;

            // An empty ProjectCode means the lookup found nothing, so the detail labels are
            // blanked rather than showing values from the previous project.
            if (!String.IsNullOrEmpty(oProject.ProjectCode))
            {
                LblDataProduct.Text = oProject.ProductLabel;
                LblDataResponsible.Text = oProject.ProjectManagerFullName;
                // ToShortDateString formats using the current thread culture.
                LblDataLaunchDate.Text = oProject.LaunchDate.ToShortDateString();
                LblDataStatusLabel.Text = oProject.StatusLabel;
            }
            else
            {
                LblDataProduct.Text = "";
                LblDataResponsible.Text = "";
                LblDataLaunchDate.Text = "";
                LblDataStatusLabel.Text = "";
            }
            // These flags make Anthem send the refreshed labels and image back after a
            // selection-change callback. Without them the client would keep the old values.
            LblDataProduct.UpdateAfterCallBack = true;
            LblDataResponsible.UpdateAfterCallBack = true;
            LblDataLaunchDate.UpdateAfterCallBack = true;
            LblDataStatusLabel.UpdateAfterCallBack = true;
            ImgProject.UpdateAfterCallBack = true;
        }

        #endregion
    }
}
