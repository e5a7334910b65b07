/*
 * A web part user control that shows the details of one treatment chosen elsewhere on the page. It
 * receives a treatment code and theme code through a web part connection, keeps them in session,
 * loads the matching treatment through the business layer and binds it to a one-row data list with
 * captions and a theme-specific image. On first load it builds a small drop-down menu, applies the
 * default view stored on the Commun.TREATMENT record and enables the Detail entry when the user
 * holds an UPDATE authorization. The Anthem controls it changes are flagged so callbacks refresh
 * them without a full postback.
 */
namespace Modules.Commun.Controls
{
    #region USING DIRECTIVES
    using System;
    using System.Collections.Generic;
    using System.Configuration;
    using System.Web.UI;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.WebControls;
    using Objects.Commun;
    using Objects.Users;
    using skmMenu;

    #endregion

    public partial class Modules_Parameters_Controls_TreatmentDetail : UserControl
    {
        #region CONTROLS

        protected Anthem.Label LblTitle;
        protected skmMenu.Menu MnuDetail;
        protected Anthem.Panel PnlMenu;
        protected Anthem.Label LblImgMnuImage;
        protected Anthem.Image ImgMnuImage;
        protected Anthem.Label LblDetail;
        protected Anthem.DataList lstData;
        protected Anthem.Panel PnlDetail;
        protected Anthem.Panel PnlTreatmentDetail;

        #endregion

        #region PROPRETIES

        /// <summary>
        /// Typed profile giving access to Theme and Culture; the cast throws if the context profile
        /// is not a ProfileCommon.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }

        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        /// <summary>
        /// Stored in session under D_CodeTreat, so the value survives postbacks and is shared with
        /// anything in the same session using that key; reads as an empty string when unset.
        /// </summary>
        public string CodeTreat
        {
            get
            {
                if (Session["D_CodeTreat"] != null)
                {
                    return Session["D_CodeTreat"].ToString();
                }
                return "";
            }
            set
            {
                Session["D_CodeTreat"] = value;
            }
        }

        /// <summary>
        /// Same session pattern as CodeTreat, under D_ThemeCode; empty string when unset.
        /// </summary>
        public string ThemeCode
        {
            get
            {
                if (Session["D_ThemeCode"] != null)
                {
                    return Session["D_ThemeCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["D_ThemeCode"] = value;
            }
        }

        #endregion

        #region EVENTS HANDLER

        protected void Page_Load(object sender, EventArgs e)
        {
            if (!Page.IsPostBack)
            {
                FillMenu();
                // The default view of the Commun.TREATMENT record, for the profile's theme and
                // culture, decides which view opens first; the unboxing cast below needs the
                // stored value to be an int.
                Session["TreatmentDetailNumControl"] = BLL.CommunManager.TreatmentsGet("TreatmentCode", Commun.TREATMENT, Profile.Theme, Profile.Culture).DefaultViewCode;
                // Affectation of the ControlID in the menu
                CheckMenu((int)Session["TreatmentDetailNumControl"]);
                // Must follow FillMenu, because authorization indexes Items[0].SubItems[0], which
                // only exists once the menu is built.
                MenuAutorization();
            }
        }

        private void MenuAutorization()
        {

            List<TreatmentAuthorization> list = new List<TreatmentAuthorization>();
            // Replaces the empty list created above with the user's authorizations for
            // Commun.TREATMENT.
            list = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.TREATMENT, Profile.Culture);
            foreach (TreatmentAuthorization ta in list)
            {
                // Any UPDATE entry enables the Detail entry; duplicates are harmless, and with
                // none the entry keeps whatever state it was created with.
                if (ta.AuthorizationCode == "UPDATE")
                {
                    MnuDetail.Items[0].SubItems[0].Enabled = true;
                }
            }


        }

        #endregion

        #region METHODS

        /// <summary>
        /// Called through the web part connection with the provider's interface.
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageCodeTreat ift)
        {
            // Session values are rewritten only when either code differs, but the detail is
            // reloaded on every call.
            if ((CodeTreat != ift.CodeTreat) || (ThemeCode != ift.ThemeCode))
            {
                CodeTreat = ift.CodeTreat;
                ThemeCode = ift.ThemeCode;
            }
            FillDetail();
        }

        private void FillDetail()
        {
            Treatment p = new Treatment();
            List<Treatment> coll = new List<Treatment>();

            p = BLL.CommunManager.TreatmentsGet("TreatmentCode", CodeTreat, ThemeCode, Profile.Culture);
            // A treatment counts as found only when its code is non-empty, so the list holds zero
            // or one item and Items[0] below is always the single row.
            if (!String.IsNullOrEmpty(p.TreatmentCode)) coll.Add(p);

            if (coll.Count != 0)
            {
                lstData.DataSource = coll;
                lstData.DataBind();
                lstData.Visible = true;
                ImgMnuImage.Visible = true;
                LblImgMnuImage.Visible = true;
                    LblImgMnuImage.Text = p.TreatmentLabel;
                // Each caption label is looked up by ID in the item template and filled only if
                // present, so the template may leave any of them out.
                if (lstData.Items[0].FindControl("LblTreatmentCode") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblTreatmentCode")).Text = Resources.Commun.LblCode + " : ";
                }

                if (lstData.Items[0].FindControl("LblTreatmentLabel") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblTreatmentLabel")).Text = Resources.Commun.LblLabel + " : ";
                }

                if (lstData.Items[0].FindControl("LblThemeLabel") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblThemeLabel")).Text = Resources.Commun.LblTheme + " : ";
                }

                if (lstData.Items[0].FindControl("LblDefaultViewLabel") != null)
                {
                    ((Label) lstData.Items[0].FindControl("LblDefaultViewLabel")).Text = Resources.Commun.LblDefaultView + " : ";
                }
                
                if (lstData.Items[0].FindControl("LblCreatedBy") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCreatedBy")).Text = Resources.Commun.LblCreatedBy + " : ";
                }

                if (lstData.Items[0].FindControl("LblCreatedDate") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblCreatedDate")).Text = Resources.Commun.LblAt + " : ";
                }
                if (lstData.Items[0].FindControl("LblModifiedBy") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblModifiedBy")).Text = Resources.Commun.LblModifiedBy + " : ";
                }

                if (lstData.Items[0].FindControl("LblModifiedDate") != null)
                {
                    ((Label)lstData.Items[0].FindControl("LblModifiedDate")).Text = Resources.Commun.LblAt + " : ";
                }

                // Example: SitePath "site", ThemeCode "T1", culture "fr-FR" and image "a.gif" give
                // "/site/App_Themes/T1_fr-FR/Images/ImgTreatment/a.gif"; note SitePath comes from
                // AppSettings here but from session in FillMenu.
                ImgMnuImage.ImageUrl = "/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + ThemeCode + "_" + Profile.Culture + "/Images/ImgTreatment/" + p.ImageMnuUrl;
            }
            else
            {
                // No treatment found: hide the list, image and caption rather than show stale
                // data.
                lstData.Visible = false;
                ImgMnuImage.Visible = false;
                LblImgMnuImage.Visible = false;
            }
            // Anthem only re-renders controls flagged this way after a callback, so without these
            // lines the new detail would not appear.
            lstData.UpdateAfterCallBack = true;
            LblImgMnuImage.UpdateAfterCallBack = true;
            ImgMnuImage.UpdateAfterCallBack = true;

        }

        private void FillMenu()
        {
            Commun.SetStyleMnuCmd(MnuDetail);
            // One top-level item that shows only a drop-down image; its sub-item at index 0 is
            // Detail, which other methods index directly.
            MnuDetail.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MnuDetail.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuViewDetail, "Detail"));
        }

        private void GetSelectedMenuItem(int numcontrol)
        {
            // Guards the index: with a single sub-item, 0 shows the Detail text and any larger
            // number clears the title.
            if (MnuDetail.Items[0].SubItems.Count > numcontrol)
                LblTitle.Text = MnuDetail.Items[0].SubItems[numcontrol].Text ?? "";
            else
                LblTitle.Text = "";
        }

        private void CheckMenu(int numControl)
        {
            // Only the Detail view shows PnlDetail; other values leave the panel's visibility
            // unchanged but still update the title.
            if (numControl == (int)Commun.Control.Detail)
            {
                PnlDetail.Visible = true;

            }
            GetSelectedMenuItem(numControl);
        }

        #endregion

        #region MENU EVENTS

        protected void MnuDetail_MenuItemClick(object sender, MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                // Matches the command name given to the sub-item in FillMenu; any other command is
                // ignored.
                case "Detail":
                    Session["TreatmentDetailNumControl"] = (Int32)Commun.Control.Detail;
                    CheckMenu((int) Session["TreatmentDetailNumControl"]);
                    break;
            }
        }
        #endregion
    }
}
