/*
 * Builds a per-user menu page. On first load it fetches the treatment list for the profile culture
 * and keeps only entries whose user authorization is not "DESABLED". It rewrites each kept entry's
 * image and link paths, sorts the entries by TreatmentType into three lists, and binds those lists
 * to three DataLists. Session holds the fetched list, the latest authorization result and the
 * ClearData flag. A separate helper adds mouse-over image swapping to the ImgExport buttons of
 * those DataLists once their items exist.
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
using Objects.Users;
using Objects.Commun;
using BLL;
namespace Modules.Editions.WebUI
{
    /// <summary>
    /// Summary description for WebUI
    /// </summary>
    public class Modules_Editions_WebUI_DefaultEditions : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        #region Varibale declaration

        #region Controls
        /// <summary>
        /// Filled with TreatmentType "01" entries by CreateMenuPrincipale; AddSurvol looks for an
        /// ImgExport button in each item.
        /// </summary>
        protected System.Web.UI.WebControls.DataList lstDataStatique;
        protected System.Web.UI.WebControls.DataList lstDataSheet;
        protected System.Web.UI.WebControls.DataList lstDataAlert;
        /// <summary>
        /// Casts the current HttpApplication to the site's global application class.
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        protected System.Web.UI.WebControls.Panel PnlBarreList;
        /// <summary>
        /// Typed profile of the current user; its Culture selects the treatment language and its
        /// Theme with Culture selects the image folder.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        #endregion

        #region Private varibale
        /// <summary>
        /// The entries of the menu built for this request's user.
        /// </summary>
        public List<Treatment> _lstStatique = new List<Treatment>();
        /// <summary>
        /// Entries of TreatmentType "02", bound to lstDataAlert.
        /// </summary>
        public List<Treatment> _lstAlert = new List<Treatment>();
        /// <summary>
        /// Entries of TreatmentType "03", bound to lstDataSheet.
        /// </summary>
        public List<Treatment> _lstSheet = new List<Treatment>();
        #endregion

        #region Properties
        /// <summary>
        /// Set or get clearData 
        /// </summary>
        public bool ClearData
        {
            // Reading never returns null: a missing session value is first stored as false and
            // then read back.
            get
            {
                if (Session["ClearData"] != null)
                    return (bool)Session["ClearData"];
                else
                {
                    Session["ClearData"] = false;
                    return (bool)Session["ClearData"];
                }
            }
            set
            {
                Session["ClearData"] = value;
            }
        }

        #endregion

        #endregion

        #region Events

        protected void Page_Load(object sender, System.EventArgs e)
        {
            if (!IsPostBack)
            {
                // Only the first, non-postback request raises the flag and builds the menu;
                // postbacks do not rebuild the lists.
                ClearData = true;
                CreateMenuPrincipale();
            }
        }

        /// <summary>
        /// For each ImgExport button in the three DataLists, the hover image is the current URL
        /// with "_survol" inserted before its last dot, e.g. "img/stat.png" becomes
        /// "img/stat_survol.png", and both handlers prefix "/CallCenter/". Each URL must contain a
        /// dot, because LastIndexOf returns -1 otherwise and Remove throws. This must run after the
        /// DataLists are bound, or their Items are empty.
        /// </summary>
        private void AddSurvol()
        {
            string SourceImage = "", SourceImageSurvol = "";

            //Survol pour les Stastique
            foreach (DataListItem mydata in lstDataStatique.Items)
            {
                ImageButton ImgBoutton = (ImageButton)(mydata.FindControl("ImgExport"));
                if (ImgBoutton != null)
                {
                    SourceImage = ImgBoutton.ImageUrl;
                    SourceImageSurvol = SourceImage.Remove(SourceImage.LastIndexOf(".")) + "_survol" + SourceImage.Substring(SourceImage.LastIndexOf("."));
                    ImgBoutton.Attributes.Add("onmouseover", "this.src='/CallCenter/" + SourceImageSurvol + "' ");
                    ImgBoutton.Attributes.Add("onmouseout", "this.src='/CallCenter/" + ImgBoutton.ImageUrl + "' ");
                }
            }
            //Survol pour les Alertes
            foreach (DataListItem mydata in lstDataAlert.Items)
            {
                ImageButton ImgBoutton = (ImageButton)(mydata.FindControl("ImgExport"));
                if (ImgBoutton != null)
                {
                    SourceImage = ImgBoutton.ImageUrl;
                    SourceImageSurvol = SourceImage.Remove(SourceImage.LastIndexOf(".")) + "_survol" + SourceImage.Substring(SourceImage.LastIndexOf("."));
                    ImgBoutton.Attributes.Add("onmouseover", "this.src='/CallCenter/" + SourceImageSurvol + "' ");
                    ImgBoutton.Attributes.Add("onmouseout", "this.src='/CallCenter/" + ImgBoutton.ImageUrl + "' ");
                }
            }

            //Survol pour export
            foreach (DataListItem mydata in lstDataSheet.Items)
            {
                ImageButton ImgBoutton = (ImageButton)(mydata.FindControl("ImgExport"));
                if (ImgBoutton != null)
                {
                    SourceImage = ImgBoutton.ImageUrl;
                    SourceImageSurvol = SourceImage.Remove(SourceImage.LastIndexOf(".")) + "_survol" + SourceImage.Substring(SourceImage.LastIndexOf("."));
                    ImgBoutton.Attributes.Add("onmouseover", "this.src='/CallCenter/" + SourceImageSurvol + "' ");
                    ImgBoutton.Attributes.Add("onmouseout", "this.src='/CallCenter/" + ImgBoutton.ImageUrl + "' ");
                }
            }
        }

        /// <summary>
        /// Fill the datalist on the all the different url allow for the differents users
        /// </summary>
        private void CreateMenuPrincipale()
        {
            // Emptying the lists first keeps a repeated call from duplicating entries.
            _lstStatique.Clear();
            _lstAlert.Clear();
            _lstSheet.Clear();
            string SourceImage = "", SourceImageSurvol = "";

            //Get all the all the different url allow for the differents users
            Session["MnuTreatmentList"] = CommunManager.TreatmentsList("TreatDistinctTheme", "05", Profile.Culture, "");

            // The list comes from the "TreatDistinctTheme" query with code "05" in the profile
            // culture and is stored in Session before it is iterated.
            foreach (Treatment dr in (List<Treatment>)Session["MnuTreatmentList"])
            {
                // Each entry makes its own authorization lookup for the signed-in user name; the
                // session key is overwritten each time, so after the loop it holds the last
                // entry's result.
                Session["MnuUserAhthorization"] = UserManager.TreatmentAuthorizationsGet("UserTreat", this.Page.User.Identity.Name, dr.TreatmentCode, Profile.Culture);
                if (((TreatmentAuthorization)Session["MnuUserAhthorization"]).AuthorizationCode != "DESABLED")
                {
                    SourceImage = dr.ImageMnuUrl;
                    SourceImageSurvol = SourceImage.Remove(SourceImage.LastIndexOf(".")) + "_survol" + SourceImage.Substring(SourceImage.LastIndexOf("."));
                    // The entry itself is modified, e.g. Theme "Blue", Culture "fr-FR" and image
                    // "stat.png" give "~/App_Themes/Blue_fr-FR/images/ImgTreatment/stat.png".
                    dr.ImageMnuUrl = "~/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/images/ImgTreatment/" + dr.ImageMnuUrl;
                    // SitePath must be present in appSettings, or ToString on null throws;
                    // SitePath "CallCenter" with Url "Editions/x.aspx" gives
                    // "/CallCenter/Modules/Editions/x.aspx".
                    dr.Url = "/" + System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/Modules/" + dr.Url;
                    

                    //Make the difference between the differents link i.e: Statistique,List and Export
                    if (dr.TreatmentType == "01")//Treatment type link Traitement
                    {
                        _lstStatique.Add(dr);
                    }
                    else if (dr.TreatmentType == "02")//Treatment type link states
                    {
                        _lstAlert.Add(dr);
                    }
                    else if (dr.TreatmentType == "03")//Treatment type link to the lists
                    {
                        // Authorized entries of any other TreatmentType appear in no list.
                        _lstSheet.Add(dr);
                    }
                }
            }

            //Bind From the Data From
            lstDataStatique.DataSource = _lstStatique;
            // Binding creates the DataList items from the filled lists, one item per entry.
            lstDataStatique.DataBind();

            lstDataAlert.DataSource = _lstAlert;
            lstDataAlert.DataBind();

            lstDataSheet.DataSource = _lstSheet;
            lstDataSheet.DataBind();
        }
        #endregion

    }
}
