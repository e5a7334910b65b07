/*
 * Shows the user's projects in a list box and keeps the chosen project code in session under
 * "P_ProjectCode", exposing it to connected web parts through the IPartageProjectCode provider. On
 * first load the full list is fetched into Session["ProjectCodeList"] and bound, and the stored
 * code is reselected if it is still listed; otherwise the first item is chosen. The filter button
 * refetches the list, rebinds the filtered subset and selects its first entry, while a change of
 * selection writes the new code to session.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Collections.Generic;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProjectCodeList : System.Web.UI.UserControl, IPartageProjectCode
    {
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected global::Anthem.Panel PnlMenu;
        protected global::AnthemExtensions.FilterTextBox TxtFindRef;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::Anthem.ListBox lstProject;

        #region "Membres"
        [WebBrowsable(false), Personalizable(false)]
        public string ProjectCode
        {
            get
            {
                // A missing key yields "", which Page_Load treats as no stored selection.
                if (Session["P_ProjectCode"] != null)
                    return Session["P_ProjectCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["P_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// The provider returns the control itself, so consumers read ProjectCode, which comes from
        /// session.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageProjectCode IPartageProjectCode()
        {
            return this;
        }
        #endregion

        #region "Events"
        /// <summary>
        /// Affichage de la liste de projet
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            Commun.AddSurvol(ImgBtnFilter1);
            // Postbacks skip this block, so the list is refetched only when the filter runs.
            if (!Page.IsPostBack)
            {
                Session["ProjectCodeList"] = BLL.ProjectManager.ProjectsList("All", "", "", Profile.ProfileCode, Profile.Culture);
                FillLst((List<Project>)(Session["ProjectCodeList"]));
                //Récupérer la valeur du projet, APPEL du code généré par la webpart de consommation
                if (!string.IsNullOrEmpty(ProjectCode) && lstProject.Items.FindByValue(ProjectCode) != null)
                {
                    lstProject.SelectedValue = ProjectCode;                   
                    ProjectCode = lstProject.SelectedValue;
                }
                else
                {
                    // An empty list leaves ProjectCode unchanged, even if it names a project that
                    // is no longer listed.
                    if (lstProject.Items.Count > 0)
                    {
                        lstProject.SelectedIndex = 0;
                        ProjectCode = lstProject.SelectedValue;
                    }
                }
            }
        }


        /// <summary>
        /// Remplissage de Lst
        /// </summary>
        private void FillLst(List<Project> listProject)
        {
            lstProject.Items.Clear();
            lstProject.DataSource = listProject;
            lstProject.DataTextField = "ProjectLabel";
            lstProject.DataValueField = "ProjectCode";
            lstProject.DataBind();
            // Sorting runs after binding, so the "first item" chosen by Page_Load and by the
            // filter is the first in sorted order.
            Commun.SortLst(lstProject, true);
            Commun.GetProjectValue(lstProject);
            lstProject.AutoUpdateAfterCallBack = true;
        }


        /// <summary>
        /// Recheche le prj par son libellé
        /// </summary>
        private void FindRef()
        {
            Session["ProjectCodeList"] = BLL.ProjectManager.ProjectsList("All", "", "", Profile.ProfileCode, Profile.Culture);
            List<Project> lst = new List<Project>();

            // Each project's Flag is reset to true and cleared when Commun.IsEquals returns true
            // for the filter box and the label. Only projects still flagged are bound, while the
            // full list stays in session with those flags set.
            foreach (Project prj in (List<Project>)Session["ProjectCodeList"])
            {
                prj.Flag = true;
                if (Commun.IsEquals(TxtFindRef, prj.ProjectLabel))
                {
                    prj.Flag = false;
                }
                if (prj.Flag)
                {
                    lst.Add(prj);
                }
            }
            FillLst(lst);
        }
        #endregion


        /// <summary>
        /// Affichage de la liste de projet selon le critere TxtFindRef
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FindRef();
            // An empty filter result clears ProjectCode, so consumers see no project.
            if (lstProject.Items.Count != 0)
            {
                lstProject.SelectedValue = lstProject.Items[0].Value;
                ProjectCode = lstProject.SelectedValue;
            }
            else
                ProjectCode = "";
        }


        protected void lstProject_SelectedIndexChanged(object sender, EventArgs e)
        {
            ProjectCode = lstProject.SelectedValue;
        }
    }
}
