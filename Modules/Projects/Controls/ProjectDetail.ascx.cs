/*
 * A user control that shows the details of one project beside a panel switch driven by a small
 * command menu. On the first request it builds the menu and reads the default view index from the
 * project treatment settings into session. It then shows the matching panel and enables the menu
 * item when the user holds the UPDATE authorization. Project and product codes arrive through a
 * web-part connection, are kept in session and drive a lookup that binds a one-row list with
 * localized captions and a logo image. Menu clicks store a new view index in session and reapply
 * it.
 */
using System;
using System.Collections.Generic;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;
using Objects.Projects;
using BLL;


namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProjectDetail : System.Web.UI.UserControl
    {
        /// <summary>
        /// Casts the request's profile so the theme and culture can be read when looking up
        /// treatments, authorizations and project data.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region "Propriétés"
        /// <summary>
        /// Backed by session rather than view state, so the value survives postbacks and is shared
        /// by any code in the same session that uses the same key; returns an empty string when
        /// nothing is stored.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["D_ProjectCode"] != null)
                    return Session["D_ProjectCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["D_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Session-backed in the same way as ProjectCode, empty when unset; it is only replaced
        /// together with the project code in Consommation.
        /// </summary>
        public string ProductCode
        {
            get
            {
                if (Session["D_ProductCode"] != null)
                    return Session["D_ProductCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["D_ProductCode"] = value;
            }
        }
        #endregion

        protected void Page_Load(object sender, EventArgs e)
        {
            // initialisation
            if (!Page.IsPostBack)
            {
                // The menu must be built before CheckMenu runs, because GetSelectedMenuItem reads
                // the title from the menu's sub-items.
                FillMenu();
                // The treatment's default view code becomes the starting view index; it must
                // convert to an integer in the next call or Convert.ToInt32 throws.
                Session["ProjectDetailNumControl"] = CommunManager.TreatmentsGet("TreatmentCode", Commun.PROJECTTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu(Convert.ToInt32(Session["ProjectDetailNumControl"]));
                // Runs after FillMenu because it addresses the first sub-item by index.
                MenuAutorization();
                InitializationGlobalisation();
            }
        }

        #region "Initialisations"
        private void InitializationGlobalisation()
        {
            
        }

        // Autorisation des menus (Accès non autorisé) . autre d'autorisation
        private void MenuAutorization()
        {
            List<Objects.Users.TreatmentAuthorization> ListTreatAuthorisation = new List<Objects.Users.TreatmentAuthorization>();
            // Fetches the current user's authorizations for the project treatment in the profile
            // culture.
            ListTreatAuthorisation = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Commun.PROJECTTREAT, Profile.Culture); 
            foreach (Objects.Users.TreatmentAuthorization TreatAuth in ListTreatAuthorisation)
            {
                // Only enables the detail item when an UPDATE entry is present; nothing here
                // disables it, so its state otherwise comes from how it was created.
                if (TreatAuth.AuthorizationCode == "UPDATE")
                {
                    MnuDetail.Items[0].SubItems[0].Enabled = true;
                }
            }
        }
        #endregion

        #region Consommation des données
        // consommation
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageProject obj)
        {
            // Codes are replaced only when the incoming project differs, so a repeated provider
            // call with the same project keeps the stored product code; the detail is refilled on
            // every call anyway.
            if (ProjectCode != obj.ProjectCode)
            {
                ProductCode = obj.ProductCode;
                ProjectCode = obj.ProjectCode;
            }
            FillDetail();
        }
        #endregion
        //-------------------------------------------------------------------------------------------

        // remplissage des objets
        #region Remplissage des données
        private void FillDetail()
        {
            // alimentation des données
            Project Detail = new Project();

            // Looks up active projects first; an empty ProjectCode on the result means not found,
            // and then the archive is searched by the same code.
            Detail = ProjectManager.ProjectsGet("ProjectCode", ProjectCode, "", Profile.Culture);
            if (string.IsNullOrEmpty(Detail.ProjectCode))
                Detail = ProjectManager.ArchiveGet("ProjectCode", ProjectCode, Profile.Culture);

            List<Project> ListDetail = new List<Project>();
            // For proportioning type "3", offered data is cleared, which later hides its label.
            if (Detail.ProportioningTypeCode == "3") //Répliqué
                Detail.OfferedData = string.Empty;

            // An empty code after both lookups leaves the list empty, taking the else branch that
            // hides the list and the logo.
            if (!string.IsNullOrEmpty(Detail.ProjectCode))
                ListDetail.Add(Detail);

            // affichage
            if (ListDetail.Count != 0)
            {
                lstData.DataSource = ListDetail;
                lstData.DataBind();
                lstData.Visible = true;

                // Must run after DataBind, since the item's controls exist only once the row is
                // bound; the label still gets its caption below but stays hidden.
                if (string.IsNullOrEmpty(Detail.OfferedData))
                    lstData.Items[0].FindControl("LblOfferedData").Visible = false;
                
                // Initiation de la Globalisation
                if (lstData.Items[0].FindControl("LblProjectLabel") != null)
                    ((Label)lstData.Items[0].FindControl("LblProjectLabel")).Text = Resources.Projects.LblProjectLabel + " : ";
                // Each caption is set only when the template contains that label, so the template
                // can omit fields without errors.
                if (lstData.Items[0].FindControl("LblProductLabel") != null)
                    ((Label)lstData.Items[0].FindControl("LblProductLabel")).Text = Resources.Projects.LblProduct + " : ";
                if (lstData.Items[0].FindControl("LblTimingFrequencyLabel") != null)
                    ((Label)lstData.Items[0].FindControl("LblTimingFrequencyLabel")).Text = Resources.Projects.LblTimingFrequency + " : ";
                if (lstData.Items[0].FindControl("LblProportioningTypeLabel") != null)
                    ((Label)lstData.Items[0].FindControl("LblProportioningTypeLabel")).Text = Resources.Projects.LblProportioningType + " : ";
                if (lstData.Items[0].FindControl("LblFormatProduct") != null)
                    ((Label)lstData.Items[0].FindControl("LblFormatProduct")).Text = Resources.Projects.LblFormatProduct + " : ";
                if (lstData.Items[0].FindControl("LblUnitCapacity") != null)
                    ((Label)lstData.Items[0].FindControl("LblUnitCapacity")).Text = Resources.Projects.LblUnitCapacity + " : ";
                if (lstData.Items[0].FindControl("LblProjectManager") != null)
                    ((Label)lstData.Items[0].FindControl("LblProjectManager")).Text = Resources.Projects.LblProjectManager + " : ";
                if (lstData.Items[0].FindControl("LblStatusLabel") != null)
                    ((Label)lstData.Items[0].FindControl("LblStatusLabel")).Text = Resources.Projects.LblStatus + " : ";
                if (lstData.Items[0].FindControl("LblPrescriptionInfo") != null)
                    ((Label)lstData.Items[0].FindControl("LblPrescriptionInfo")).Text = Resources.Projects.LblPrescriptionInfo + " : ";
                if (lstData.Items[0].FindControl("LblOfferedData") != null)
                    ((Label)lstData.Items[0].FindControl("LblOfferedData")).Text = Resources.Projects.LblOffred + " : ";
                if (lstData.Items[0].FindControl("LblMailAPHDeputy") != null)
                    ((Label)lstData.Items[0].FindControl("LblMailAPHDeputy")).Text = Resources.Projects.LblAPHMailDeputy + " : ";

                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                    ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                    ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                    ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                    ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
                // The image is served by a separate page that receives both codes in the query
                // string.
                ImgProjectLogo.ImageUrl = "~/Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgProject&ProjectCode=" + ProjectCode + "&ProductCode=" + ProductCode;
                ImgProjectLogo.Visible = true;
            }
            else
            {
                lstData.Visible = false;
                ImgProjectLogo.Visible = false;
            }

            // Set in both branches so the list's changed visibility and content are sent back
            // after a callback.
            lstData.UpdateAfterCallBack = true;
        }


        #endregion

        #region Gestion des Menus
        //------------------------------------------------------------------------------------
        // certains événements
        // event liés aux controles
        // remplissage du menu
        private void FillMenu()
        {
            // Applies the shared menu style before items are added.
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);
            // One top-level item with only an image; Session["SitePath"] must already be set,
            // otherwise ToString on null throws.
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            // Sub-item 0 carries the "Detail" command; its text becomes the panel title in
            // GetSelectedMenuItem.
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
        }

        // mise à jour du menu sélécionné

        private void CheckMenu(int numControl)
        {
            // Index 0 shows the detail panel and 1 the department panel; any other value leaves
            // both panels as they were but still updates the title.
            switch (numControl)
            {
                // projet
                case 0:
                    PnlDetail.Visible = true;
                    PnlDep.Visible = false;
                    break;
                // département
                case 1:
                    PnlDetail.Visible = false;
                    PnlDep.Visible = true;
                    break;
            }
            GetSelectedMenuItem(numControl);
        }

        private void GetSelectedMenuItem(int numcontrol)
        {
            // Guards the index against the sub-item count: with only the Detail sub-item built,
            // index 0 gives its text and index 1 gives an empty title.
            if (this.MnuDetail.Items[0].SubItems.Count > numcontrol)
                LblTitle.Text = this.MnuDetail.Items[0].SubItems[numcontrol].Text == null ? "" : this.MnuDetail.Items[0].SubItems[numcontrol].Text;
            else
                LblTitle.Text = "";
        }

        // event sur menu
        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            // Each handled command stores the view index in session before reapplying it, so the
            // choice is kept across postbacks; unknown commands do nothing.
            switch (e.CommandName)
            {
                case "Detail":
                    Session["ProjectDetailNumControl"] = 0;
                    CheckMenu(Convert.ToInt32(Session["ProjectDetailNumControl"]));
                    break;
                case "ListDep":
                    Session["ProjectDetailNumControl"] = 1;
                    CheckMenu(Convert.ToInt32(Session["ProjectDetailNumControl"]));
                    break;
            }
        }
        #endregion
    }
}
