/*
 * Web user control that moves projects between a closed list and an archived list, and lets
 * authorized users delete archived ones. On first load it checks the current user's treatment
 * authorizations and shows the move buttons and menu only for an UPDATE authorization. It then
 * fills both list boxes through FillLsts, and each archive or restore click acts on every selected
 * item, writes a trace and refills the lists. Selecting in either list clears the other and copies
 * the code into ProjectCode, which lives in session and is exposed to connected web parts through
 * IPartageProject.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Anthem;
using BLL;
using Objects.Commun;
using Objects.Messages;
using Objects.Projects;
using Objects.Users;
using skmMenu;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ArchivageList : UserControl, IPartageProject
    {
        #region Properties

        #region Propriétés Partage Produit Selectionne

        /// <summary>
        /// Backed by session rather than view state, so any code reading the same session key sees
        /// the value; returns an empty string when nothing is stored.
        /// </summary>
        [WebBrowsable(false)]
        [Personalizable(false)]
        public string ProjectCode
        {
            get
            {
                if (Session["P_ProjectCode"] != null)
                {
                    return Session["P_ProjectCode"].ToString();
                }
                return "";
            }
            set { Session["P_ProjectCode"] = value; }
        }

        /// <summary>
        /// Session-backed like ProjectCode; this control exposes it but never assigns it.
        /// </summary>
        [WebBrowsable(false)]
        [Personalizable(false)]
        public string ProductCode
        {
            get
            {
                if (Session["P_ProductCode"] != null)
                {
                    return Session["P_ProductCode"].ToString();
                }
                return "";
            }
            set { Session["P_ProductCode"] = value; }
        }

        /// <summary>
        /// True only after Page_Load found an UPDATE authorization on first load; reads as false
        /// when the session key is absent.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if (Session["P_IsAuthorized"] != null)
                    return (bool) Session["P_IsAuthorized"];
                return false;
            }
            set{Session["P_IsAuthorized"] = value;}
        }

        #endregion Propriétés Partage Produit Selectionne

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon) Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax) Context.ApplicationInstance; }
        }

        #endregion Properties

        #region Events

        #region Partage du produit

        /// <summary>
        /// Web part connection provider point that hands out the control itself, so a consumer
        /// reads ProjectCode, ProductCode and IsAuthorized from this control's session values.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageProject PartageProject()
        {
            return this;
        }

        #endregion

        #region Functions

        

        /// <summary>
        /// Runs on every request, postbacks included, applying the shared hover behaviour to both
        /// move buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnSelectGauche);
            Commun.AddSurvol(ImgBtnSelectDroite);
        }

        private void InitializeGlobalisation()
        {
            ImgBtnSelectGauche.ToolTip = Resources.Projects.LblEnClose;
            ImgBtnSelectDroite.ToolTip = Resources.Projects.LblArchive;
            LblArchivedProject.Text = Resources.Projects.LblArchivedProject;
            LblEnClosedProject.Text=Resources.Projects.EnClosedProject;
        }
        #endregion

        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();
            if (!IsPostBack)
            {
                // Reset before the check so a user without UPDATE does not keep a true value left
                // in session.
                IsAuthorized=false;
                ImgBtnSelectDroite.Visible = false;
                ImgBtnSelectGauche.Visible = false;
                var objTreatmentAuthorizationCollection = new List<TreatmentAuthorization>();
                objTreatmentAuthorizationCollection = UserManager.TreatmentAuthorizationList("UserTreat",
                                                                Page.User.Identity.Name,
                                                                Commun.FILINGPROJECTTREAT,
                                                                Profile.Culture);
                // Several UPDATE entries would call FillMenuProject repeatedly; it clears the menu
                // first, so the result is the same as one call.
                foreach (var objTreatmentAuthorization in objTreatmentAuthorizationCollection)
                {
                    if (objTreatmentAuthorization.AuthorizationCode == "UPDATE")
                    {
                        ImgBtnSelectDroite.Visible = true;
                        ImgBtnSelectGauche.Visible = true;
                        FillMenuProject();
                        IsAuthorized = true;
                    }
                }
                InitializeGlobalisation();
                FillLsts();
            }
        }

        private void FillLsts()
        {
            List<Project> objProjects = new List<Project>();
            objProjects = ProjectManager.ProjectsList("Closed", "", "", "", Profile.Culture);
            LstEnClosedProjecte.DataSource = objProjects;
            LstEnClosedProjecte.DataTextField = "ProjectLabel";
            LstEnClosedProjecte.DataValueField = "ProjectCode";
            LstEnClosedProjecte.DataBind();

            DataTable objDataTable = new DataTable("Archive");
            objDataTable = ProjectManager.ArchiveList("ProjectArchived", "");
            LstArchivedProject.DataSource = objDataTable;
            LstArchivedProject.DataTextField = "ProjectLabel";
            LstArchivedProject.DataValueField = "ProjectCode";
            LstArchivedProject.DataBind();
            // Rebinding drops any selection, so the shared code is cleared to match and connected
            // consumers see no selected project.
            ProjectCode = "";
        }

        protected void ImgBtnSelectDroite_Click(object sender, ImageClickEventArgs e)
        {
            // The list may hold several selected items; each is archived and traced separately
            // before a single refill of both lists.
            foreach (ListItem objListItem in LstEnClosedProjecte.Items)
            {
                if (objListItem.Selected)
                {
                    ProjectManager.Archive("ArchiveProject", objListItem.Value);
                    string strTracability = string.Format("{0} :{1}", Resources.Projects.LblCode, objListItem.Value);
                    Commun.CreateTrace("2", "3", strTracability, objListItem.Value, "", "", "");
                } 
            }
            FillLsts();
        }

        /// <summary>
        /// Mirror of the archive handler, working on the archived list with the restore operation
        /// and its own trace values.
        /// </summary>
        protected void ImgBtnSelectGauche_Click(object sender, ImageClickEventArgs e)
        {
            foreach (ListItem objListItem in LstArchivedProject.Items)
            {
                if (objListItem.Selected)
                {
                    ProjectManager.Archive("RestorProject", objListItem.Value);
                    string strTracability = string.Format("{0} :{1}", Resources.Projects.LblCode, objListItem.Value);
                    Commun.CreateTrace("2", "6",  strTracability, objListItem.Value, "", "", "");
                }                    
            }
            FillLsts();
        }

        protected void LstEnClosedProjecte_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Clears the other list's selection so only one list holds a selection and ProjectCode
            // follows the list last clicked.
            LstArchivedProject.SelectedValue = null;
            ProjectCode = LstEnClosedProjecte.SelectedValue;
        }

        protected void LstArchivedProject_SelectedIndexChanged(object sender, EventArgs e)
        {
            LstEnClosedProjecte.SelectedValue = null;
            ProjectCode = LstArchivedProject.SelectedValue;
        }

        private void FillMenuProject()
        {
            MnuProject.Items.Clear();
            Commun.SetStyleMnuCmdLeft(MnuProject);
            // The root item carries only an arrow image whose path is built from the session's
            // SitePath; Delete hangs under it as the single sub-item.
            MnuProject.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            //Delete
            MnuProject.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            // Marks the Anthem panel for re-rendering so the rebuilt menu appears after a
            // callback.
            PnlMenuProject.UpdateAfterCallBack = true;
        }

        protected void MnuProject_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Delete":
                    // Delete acts only on the archived list; with nothing selected there the click
                    // does nothing.
                    if (!string.IsNullOrEmpty(LstArchivedProject.SelectedValue))
                    {
                        BLL.Delegate deleteDelegate = ProjectDelete;
                        OptionDelete(deleteDelegate);
                    }
                    break;
            }
        }

        /// <summary>
        /// Does not delete: it stores the delegate on the session Message object and writes a
        /// script that opens the confirmation popup, with the selected archived project's label
        /// URL-encoded in the query string.
        /// </summary>
        public void OptionDelete(BLL.Delegate function)
        {
            Message objMessage = (Message)HttpContext.Current.Session["Message"];
            objMessage.Function = function;
            objMessage.FunctionType = "FUNCTION";
            Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() +
                "/Modules/Projects/WebUI/ConfirmDeleteProject.aspx?ProjectLabel=" +
                HttpUtility.UrlEncode(LstArchivedProject.SelectedItem.Text) +
                "\",'PatientResponsibilitie','left=300,top=150,width=350,height=215,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");

        }

        /// <summary>
        /// Reads the archived list's selection at the moment it runs, so that selection must still
        /// be in place; both lists are refilled afterwards.
        /// </summary>
        private void ProjectDelete()
        {
            var objProject = new Project();
            objProject = ProjectManager.ProjectsGet("ProjectCode", LstArchivedProject.SelectedValue, "", Profile.Culture);
            ProjectManager.ProjectsDelete("ClearProject", LstArchivedProject.SelectedValue, "");
            FillLsts();
        }

        #endregion Functions
    }
}
