/*
 * Shows the detail of a single inherited access record, chosen by an intervening key and an access
 * key kept in Session. Another web part pushes those keys in through a connection consumer, and
 * each push refetches and rebinds the record. On the first load the control builds a one-entry
 * drop-down menu, selects the view given by the product treatment's default view code, and enables
 * the menu entry when the current user holds the "UPDATE" authorization. The menu's command
 * "Detail" maps to view index 0, the only index that reveals the detail panel.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Anthem;
using AnthemExtensions;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_UserReplacementDetail : System.Web.UI.UserControl
    {
        #region Controles

        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblDetail;
        /// <summary>
        /// Bound in FillDetail to a list holding at most one record, whose first item's captions
        /// are then filled in.
        /// </summary>
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlView;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlUserDetail;

        #endregion

        #region Parametres

        /// <summary>
        /// Both keys live in Session, so they survive across requests and are shared with any code
        /// using the same session names; a missing entry reads as an empty string.
        /// </summary>
        public string InterveningKey
        {
            get
            {
                return Session["D_InterveningKey"] != null ? Session["D_InterveningKey"].ToString() : "";
            }
            set
            {
                Session["D_InterveningKey"] = value;
            }
        }

        public string AccesKey
        {
            get
            {
                return Session["D_AccesKey"] != null ? Session["D_AccesKey"].ToString() : "";
            }
            set
            {
                Session["D_AccesKey"] = value;
            }
        }

        /// <summary>
        /// Invoked through the "FournisseurConsommateur" connection; the stored keys are only
        /// rewritten when either one differs, but FillDetail runs on every call regardless.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Projects.IPartageAccesKey c)
        {
            if (InterveningKey != c.InterveningKey || AccesKey != c.AccesKey)
            {
                InterveningKey = c.InterveningKey;
                AccesKey = c.AccesKey;
            }

            FillDetail();
        }

        #endregion

        #region Declarations

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        #endregion

        #region Code

        #region Page

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                FillMenu();
                // The stored default view code doubles as the menu index; the unboxing cast on the
                // next line needs the session value to be an int.
                Session["UserReplacementDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Objects.Commun.Commun.PRODUCTTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["UserReplacementDetailNumControl"]);
                MenuAutorization();
            }
        }

        /// <summary>
        /// Relies on FillMenu having already built Items[0].SubItems[0], which starts disabled; any
        /// authorization with code "UPDATE" enables it, and repeats just enable it again.
        /// </summary>
        private void MenuAutorization()
        {
            List<Objects.Users.TreatmentAuthorization> Autorization = new List<Objects.Users.TreatmentAuthorization>();

            Autorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.USERREPLACEMENSTTREAT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization item in Autorization)
            {
                if (item.AuthorizationCode == "UPDATE")
                {
                    MnuDetail.Items[0].SubItems[0].Enabled = true;
                }
            }
        }

        #endregion

        #region Méthodes

        /// <summary>
        /// Fetches the record by the two session keys; a result with a null or empty InterveningKey
        /// counts as not found, so the list gets zero or one items and is hidden when empty.
        /// </summary>
        private void FillDetail()
        {
            Objects.Projects.HeritageAcces item = new Objects.Projects.HeritageAcces();
            List<Objects.Projects.HeritageAcces> CltUser = new List<Objects.Projects.HeritageAcces>();

            item = BLL.ProjectManager.HeritageAccesGet("AccesKey", InterveningKey, AccesKey, Profile.Culture);
            if (!String.IsNullOrEmpty(item.InterveningKey))
            {
                CltUser.Add(item);
            }

            if (CltUser.Count != 0)
            {
                lstData.DataSource = CltUser;
                lstData.DataBind();
                lstData.Visible = true;
                // Only item 0 exists, so only its captions are set; each lookup is guarded so a
                // template lacking a label is skipped instead of throwing.
                if (lstData.Items[0].FindControl("LblInterveningName") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblInterveningName")).Text = Resources.Projects.LblInterveningName + " : ";
                }
                if (lstData.Items[0].FindControl("LblAccesName") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblAccesName")).Text = Resources.Projects.LblAccesName + " : ";
                }
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                }
                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                {
                    ((System.Web.UI.WebControls.Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
                }
            }
            else
            {
                lstData.Visible = false;
            }

            // Marks the list for re-rendering in the Anthem callback response, so changes made
            // during a callback reach the browser.
            lstData.UpdateAfterCallBack = true;
        }

        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmd(MnuDetail);

            // Session["SitePath"] must be set before the first load, since its ToString call is
            // unguarded; the single sub-item added next sits at index 0, matching view code 0.
            MnuDetail.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
            MnuDetail.Items[0].SubItems[0].Enabled = false;
        }

        /// <summary>
        /// With the one sub-item built by FillMenu, numcontrol 0 gives the title its text and 1 or
        /// more leaves the title blank.
        /// </summary>
        private void GetSelectedMenuItem(int numcontrol)
        {
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
            {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text;
            }
            else
            {
                LblTitle.Text = "";
            }
        }

        /// <summary>
        /// Any code other than 0 leaves the panel's visibility as it was and only updates the
        /// title.
        /// </summary>
        private void CheckMenu(int numControl)
        {
            switch (numControl)
            {
                case 0:
                    PnlDetail.Visible = true;
                    break;
                default:
                    break;
            }

            GetSelectedMenuItem(numControl);
        }

        #endregion

        #region Autres évènements

        /// <summary>
        /// Stores 0 so the session view code reflects the detail view, then redisplays it.
        /// </summary>
        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    Session["UserReplacementDetailNumControl"] = 0;
                    CheckMenu((int)Session["UserReplacementDetailNumControl"]);
                    break;
                default:
                    break;
            }
        }

        #endregion

        #endregion
    }
}
