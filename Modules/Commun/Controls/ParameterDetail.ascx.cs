/*
 * Shows the detail of one parameter record inside a web part and keeps the selected parameter code
 * and view number in session. On first load it builds a one-entry menu with that entry disabled,
 * then stores the default view number from the treatment lookup. It then shows the matching panel
 * and title, and enables the entry only if the user holds an UPDATE authorization. A connected
 * provider web part sends a code through Consommation, and the matching parameter is bound to the
 * data list with localized captions. A menu click stores a new view number and repeats the panel
 * selection.
 */
using System;
using System.Configuration;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Commun.Controls
{
    public class Modules_Commun_Controls_ParameterDetail : System.Web.UI.UserControl
    {
        #region "Controles"

        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblDetail;
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlDetail;

        #endregion
        #region "Proprietes"

        /// <summary>
        /// Methode qui permet de recuperer le profil
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        /// <summary>
        /// Methode qui permet de recuperer l'application
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        /// <summary>
        /// Methode pour recuperer le code de la fonctions a afficher
        /// </summary>
        public string Code
        {
            get
            {
                // The session key is fixed, so every instance of this control in one session
                // shares the same code; an unset key reads as an empty string, never null.
                if (Session["D_Code"] != null)
                    return Session["D_Code"].ToString();
                else
                    return "";
            }
            set
            {
                Session["D_Code"] = value;
            }
        }
        #endregion
        #region "Page Methods"

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                FillMenu();
                // The view number is kept in session so that menu clicks on later postbacks update
                // the same value; the unboxing cast on the next line requires DefaultViewCode to
                // be stored as an int.
                Session["ParameterDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.PARAMTRAIT, Profile.Theme, Profile.Culture).DefaultViewCode;
                // FillMenu must run first because CheckMenu reads the sub item text for the title
                // through Items[0].
                CheckMenu((int)Session["ParameterDetailNumControl"]);
                // Runs after FillMenu so it can only switch on the entry that FillMenu disabled.
                MenuAutorization();
            }
        }

        /// <summary>
        /// Desactive les menus que l'utilisateur n'a pas droit de consulter
        /// </summary>
        private void MenuAutorization()
        {
            List<Objects.Users.TreatmentAuthorization> ListTreatmentAuthorization = new List<Objects.Users.TreatmentAuthorization>();
            ListTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.PARAMTRAIT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization TrtAuth in ListTreatmentAuthorization)
            {
                // Only the UPDATE code has an effect; other codes are ignored, and duplicate
                // UPDATE entries just set the same flag again.
                switch (TrtAuth.AuthorizationCode)
                {
                    case "UPDATE":
                        MnuDetail.Items[0].SubItems[0].Enabled = true;
                        break;
                    default:
                        break;

                }
            }
        }

        #endregion
        #region "Page Consume"

        /// <summary>
        /// Marks this method as the web part connection consumer point, so the provider's shared
        /// code arrives here.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Commun.IPartageCodeParam c)
        {
            if (this.Code != c.Code)
                this.Code = c.Code;

            // Runs even when the code is unchanged, so the detail is rebound on every consumption.
            FillDetail(this.Code);

        }

        #endregion
        #region "Methods"

        #region "Detail"
        /// <summary>
        /// Methode qui permet de remplir le detail de la grille
        /// </summary>
        private void FillDetail(string Code)
        {
            Objects.Commun.Setting Parameter = new Objects.Commun.Setting();
            Parameter = BLL.CommunManager.ParametersGet("Code", Code);

            List<Objects.Commun.Setting> ListParameter = new List<Objects.Commun.Setting>();
            // A result with an empty code counts as not found, so the list holds zero or one item
            // and Items[0] below always exists when it is read.
            if (!string.IsNullOrEmpty(Parameter.Code)) ListParameter.Add(Parameter);

            if (ListParameter.Count != 0)
            {
                lstData.DataSource = ListParameter;
                lstData.DataBind();
                lstData.Visible = true;

                // Caption labels are found by ID in the template; any that is missing is skipped,
                // and both date captions use the same LblAt text.
                if (lstData.Items[0].FindControl("LblCode") != null)
                    ((Label)lstData.Items[0].FindControl("LblCode")).Text = Resources.Commun.LblCode + " : ";
                if (lstData.Items[0].FindControl("LblValue") != null)
                    ((Label)lstData.Items[0].FindControl("LblValue")).Text = Resources.Commun.LblValue + " : ";
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                    ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                    ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                    ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                    ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";

            }
            else
            {
                lstData.Visible = false;
            }
            // Makes the list re-render after an Anthem callback, including when it has just been
            // hidden.
            lstData.UpdateAfterCallBack=true;

        }

        #endregion

        #region "Menu"
        /// <summary>
        /// Methode qui permet de remplir le menu superieur du web part
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);
            // Session["SitePath"] must be set or ToString throws; with "app" the image path
            // becomes "/app/Images/img_mn_down.gif".
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            // Stays disabled unless MenuAutorization finds an UPDATE authorization.
            MnuDetail.Items[0].SubItems[0].Enabled = false;
        }
        /// <summary>
        /// Methode qui permet de recuperer l'item selectionne et d'initialiser le titre du page
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol)
        {
            // With the single sub item built by FillMenu, only index 0 yields a title; for
            // example, numcontrol 1 leaves the title blank.
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text == null ? "" : MnuDetail.Items[0].SubItems[numcontrol].Text;
            else
                LblTitle.Text = "";
        }
        /// <summary>
        /// Methode qui permet d'activer les bons composants selon le menu choisi
        /// </summary>
        private void CheckMenu(int numControl)
        {

                // Only the Detail value is handled; any other number leaves panel visibility
                // unchanged but still resets the title.
                switch (numControl)
                {
                    case (int)Objects.Commun.Commun.Control.Detail:
                        PnlDetail.Visible = true;
                        break;
                }
            GetSelectedMenuItem(numControl);


        }


        #endregion

        #endregion
        #region "Events"


        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    // Stored as an int so the unboxing cast on the next line holds.
                    Session["ParameterDetailNumControl"] = (int)Objects.Commun.Commun.Control.Detail;
                    CheckMenu((int)Session["ParameterDetailNumControl"]);
                    break;

            }
        }
        #endregion
    }
}
