/*
 * Shows the detail of one product composition, chosen by a product code and a chemical code that a
 * web part provider pushes into this control. Both codes are kept in session state under fixed
 * keys, so they survive postbacks and callbacks and are shared by any instance of this control in
 * the same session. On first load the control builds a one-entry menu, reads a default view index
 * from the treatment settings and stores it in session, then uses that index to set the title and
 * panel visibility. Each call to Consommation stores the codes, looks up the composition and binds
 * it to a single-row list, which Anthem then re-renders in the callback response.
 */
using System;
using System.Web.UI;
using System.Collections.Generic;
using Objects.Commun;
using Objects.Users;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    #region Using Directives
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Modules.Projects.Controls;
    using Objects.Commun;
    using BLL;
    using Objects.Projects;

    #endregion

    public partial class Modules_Projects_Controls_ProductCompositionDetail : System.Web.UI.UserControl
    {
        protected global::Anthem.Panel PnlGlobalDetail;
        protected global::Anthem.Panel PnlMenu;
        protected global::Anthem.Label LblTitle;
        protected global::skmMenu.Menu MnuDetail;
        protected global::Anthem.Panel PnlDetail;
        protected global::Anthem.DataList lstData;

        #region private attribute

        /// <summary>
        /// Gets the profile of the current user.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        /// <summary>
        /// ApplicationInstance
        /// </summary>
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        /// <summary>
        /// Kept in session rather than view state; returns an empty string when unset, so callers
        /// never see null.
        /// </summary>
        public string ProductCode
        {
            set
            {
                Session["D_ProductCode"] = value;
            }

            get
            {
                if (Session["D_ProductCode"] != null)
                {
                    return Session["D_ProductCode"].ToString();
                }
                return "";
            }
        }

        /// <summary>
        /// Same session pattern as ProductCode; an unset key reads back as an empty string.
        /// </summary>
        public string ChimicalCode
        {
            set
            {
                Session["D_ChimicalCode"] = value;
            }

            get
            {
                if (Session["D_ChimicalCode"] != null)
                {
                    return Session["D_ChimicalCode"].ToString();
                }
                return "";
            }
        }

        #endregion

        #region Event's

        protected void Page_Load(Object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                FillMenu();
                // The default view index comes from the product treatment settings for the user's
                // theme and culture; it is kept in session because the cancel and menu handlers
                // read it back with an int cast, which throws if the key was never set.
                Session["ProductCompositionDetailNumControl"] = CommunManager.TreatmentsGet("TreatmentCode", Commun.PRODUCTTREAT, Profile.Theme, Profile.Culture).DefaultViewCode;
                CheckMenu((int)Session["ProductCompositionDetailNumControl"]);
                MenuAutorization();
                InitializationGlobalisation();
            }
        }

        #endregion
        #region Globalisation

        private void InitializationGlobalisation()
        {
        }

        #endregion

        /// <summary>
        /// Used to avoid unauthoried menu checking.
        /// </summary>
        private void MenuAutorization()
        {
            List<TreatmentAuthorization> ltreatmentAuto = new List<TreatmentAuthorization>();
            ltreatmentAuto = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.INTERVENINGTREAT, Profile.Culture);
            foreach (TreatmentAuthorization treatment in ltreatmentAuto)
            {
            }
        }

        /// <summary>
        /// Marks Consommation as the consumer callback of the connection point named
        /// "FournisseurConsommateur", so the web part framework calls it with the provider's
        /// interface.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]

        public void Consommation(Objects.Projects.IPartageProductComposition provider)
        {
            // Session is written only when either code differs, but FillDetail below runs on every
            // call, so the list is re-queried and re-bound each time.
            if (ProductCode != provider.ProductCode || ChimicalCode != provider.ChimicalCode)
            {
                ProductCode = provider.ProductCode;
                ChimicalCode = provider.ChimicalCode;
            }

            FillDetail();
        }

        /// <summary>
        /// Fill the list 
        /// </summary>
        private void FillDetail()
        {
            List<ProductComposition> lproduct = new List<ProductComposition>();
            ProductComposition product = new ProductComposition();

            product = ProjectManager.ProductCompositionGet("ChimicalCode", ProductCode, ChimicalCode, Profile.Culture);
            // A result whose ChimicalCode is null or empty counts as no match, which leaves
            // lproduct empty so the else branch hides the list.
            if (!string.IsNullOrEmpty(product.ChimicalCode))
                lproduct.Add(product);

            if (lproduct.Count != 0)
            {
                lstData.DataSource = lproduct;
                lstData.DataBind();
                lstData.Visible = true;

                #region Bind Label

                // At most one record is bound, so only item 0 exists; each caption label is
                // optional in the template and is set only when found, to the resource text
                // followed by " : ".
                if (lstData.Items[0].FindControl("LblProductLabel") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblProductLabel")).Text = (Resources.Projects.LblProduct + " : ");
                }

                if (lstData.Items[0].FindControl("LblChimicalLabel") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblChimicalLabel")).Text = (Resources.Projects.LblChemicalName + " : ");
                }


                if (lstData.Items[0].FindControl("LblChimicalCode") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblChimicalCode")).Text = (Resources.Commun.LblCode + " : ");
                }

                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = (Resources.Commun.LblCreatedBy + " : ");
                }

                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = (Resources.Commun.LblAt + " : ");
                }

                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = (Resources.Commun.LblModifiedBy + " : ");
                }

                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = (Resources.Commun.LblAt + " : ");
                }
                #endregion

            }
            else
            {
                lstData.Visible = false;
            }
            // Set in both branches so Anthem sends the list back in the callback response,
            // including when it has just been hidden.
            lstData.UpdateAfterCallBack = true;
        }

        #region set the menus of 1 level composed of
        private void FillMenu()
        {
            //skmMenu
            Commun.SetStyleMnuCmd(MnuDetail);
            // The root entry has no text and only an image, whose path is built from the SitePath
            // session value; ToString throws if that key is missing.
            MnuDetail.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            // "Detail" is the command name matched in MnuDetail_MenuItemClick, and as sub-item 0
            // it is the entry that view index 0 refers to.
            MnuDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
        }

        #endregion

        private void CheckMenu(int numControl)
        {
            // Only index 0 makes PnlDetail visible; any other value leaves its visibility as it
            // was.
            if (numControl == 0)
            {
                PnlDetail.Visible = true;
            }
            GetSelectedMenuItem(numControl);
        }

        #region    Get the state of menu of the detail

        private void GetSelectedMenuItem(int numcontrol)
        {
            // Bounds check on the sub-item list: with the single "Detail" entry, index 0 gives
            // that entry's text as the title, while index 1 or higher gives an empty title.
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
            {
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            }
            else
            {
                LblTitle.Text = "";
            }
        }
        #endregion


        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {

        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Cancel restores the title and panel state from the view index stored in session.
            CheckMenu((int)Session["ProductCompositionDetailNumControl"]);
        }

        protected void MnuDetail_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Detail":
                    // The index is stored before CheckMenu runs, so a later cancel returns to the
                    // detail view.
                    Session["ProductCompositionDetailNumControl"] = 0;
                    CheckMenu((int)Session["ProductCompositionDetailNumControl"]);
                    break;
            }
        }
    }
}
