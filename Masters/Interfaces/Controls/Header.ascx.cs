/*
 * Builds the top bar: a vertical menu of treatment icons the user may open, plus a row of toolbox
 * image buttons. Hover images are added to the buttons on every load. Tooltips and the menu are
 * built only on the first load. The menu comes from a treatment list loaded into session and
 * sorted by code; each treatment is checked against the user's authorization, and those marked
 * DESABLED are skipped.
 */
using System;
using System.Configuration;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;
using System.Collections.Generic;
using Objects.Commun;
using Objects.Users;
using BLL;
using Resources;


namespace Masters.Interfaces.Controls 
{
    using Commun = Objects.Commun.Commun;
    public class Masters_Interfaces_Controls_Header : System.Web.UI.UserControl
    {
        #region Controls
        protected skmMenu.Menu MnuInterfaces;
        protected Anthem.ImageButton ImgBtnDoc;
        protected Anthem.ImageButton ImgBtnEvent;
        protected Anthem.ImageButton ImgBtnTheme;
        protected Anthem.ImageButton ImgBtnMail;
        protected Anthem.ImageButton ImgBtnOutlook;
        protected Anthem.ImageButton ImgBtnCalc;
        protected Anthem.ImageButton ImgBtnAganda;
        protected System.Web.UI.WebControls.ImageButton ImgBtnLogout;
        protected System.Web.UI.WebControls.ImageButton ImgBtnHome;
        #endregion

        #region Properties
        /// <summary>
        /// Typed profile whose Theme and Culture form the "Theme_Culture" theme folder in every
        /// image path built here.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
        #endregion

        #region Page_Load
        protected void Page_Load(object sender, EventArgs e)
        {
            // Called before the IsPostBack check, so hover behaviour is applied on every request.
            AddSabierToControls();

            if (!IsPostBack)
            {                
                InitializeGlobalization();

                CreateMenuPrincipale();
            }
        }

        #endregion

        #region Méthodes ...
    
        private void CreateMenuPrincipale()
        {
            this.MnuInterfaces.Items.Clear();
            MnuInterfaces.Layout = skmMenu.MenuLayout.Vertical;

            string fichier = "";
            string fichier_survol = "";
            string pagehttp = HttpContext.Current.Request.Path;
            
            #region ListeTraitement

            // Fixed arguments "TreatDistinctTheme" and "06"; the list is stored in session and
            // read back through that entry below.
            Session["MnuTreatmentList"] = CommunManager.TreatmentsList("TreatDistinctTheme", "06", Profile.Culture,"");
           
            List<Objects.Commun.Treatment> listvent = (List<Objects.Commun.Treatment>)Session["MnuTreatmentList"];

            // Sorts in place by TreatmentCode, ascending; the foreach reads the same list object
            // from session, so it walks it in this order.
            listvent.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "TreatmentCode"));

            foreach (Objects.Commun.Treatment treatment in (List<Objects.Commun.Treatment>)Session["MnuTreatmentList"])
            {
                // Stored in session and read back on the next line; an authorization code of
                // DESABLED means the treatment gets no menu item.
                Session["MnuUserAhthorization"] = UserManager.TreatmentAuthorizationsGet("UserTreat", this.Page.User.Identity.Name,
                                                                                       treatment.TreatmentCode, Profile.Culture);
                

                if (((TreatmentAuthorization)Session["MnuUserAhthorization"]).AuthorizationCode != "DESABLED")
                {
                    fichier = treatment.ImageMnuUrl;
                    // Inserts "_survol" before the last dot, e.g. "menu.gif" becomes
                    // "menu_survol.gif"; a name without a dot makes Remove throw.
                    fichier_survol = fichier.Remove(fichier.LastIndexOf(".")) + "_survol" + fichier.Substring(fichier.LastIndexOf("."));


                    skmMenu.MenuItem miInterface = new skmMenu.MenuItem();
                    // Marks the current treatment as active except on DefaultInterfaces.aspx. The
                    // hover name was taken before this change, so it is "menu_actif.gif" normally
                    // and still "menu_survol.gif" on hover. The change is written to the treatment
                    // object held in the session list.
                    if (treatment.TreatmentCode == Session["Numtraitement"].ToString() && !pagehttp.Contains("DefaultInterfaces.aspx"))
                    {
                        treatment.ImageMnuUrl = treatment.ImageMnuUrl.Replace(".gif", "_actif.gif");
                    }

                    // Raw HTML img whose onmouseover and onmouseout swap src between the hover and
                    // normal files; with SitePath "app", theme "Blue" and culture "en" the normal
                    // source is "/app/App_Themes/Blue_en/Images/ImgTreatment/menu.gif".
                    miInterface.Text = "<img src='/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgTreatment/" + treatment.ImageMnuUrl
                    +"' onmouseover="+"this.src="+"'/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgTreatment/" + fichier_survol
                    + "'" + " onmouseout=" + "this.src=" + "'/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgTreatment/" + treatment.ImageMnuUrl + "'" + ">";

                    
                    miInterface.Width = Unit.Pixel(50);
                    // Link is the treatment's Url under the Modules folder of the SitePath
                    // application setting.
                    miInterface.Url = "/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/Modules/" + treatment.Url;
                    miInterface.ToolTip = treatment.TreatmentLabel;
                    MnuInterfaces.Items.Add(miInterface);
                }
            }
            #endregion

            // Binds the menu after every permitted item has been added in this pass.
            this.MnuInterfaces.DataBind();
        }
    
        /// <summary>
        /// Tooltips come from the generated Users resource class, whose values follow the current
        /// UI culture.
        /// </summary>
        public void InitializeGlobalization()
        {
            ImgBtnDoc.ToolTip = Resources.Users.LblDoc;
            ImgBtnEvent.ToolTip = Resources.Users.LblEvent ;
            ImgBtnOutlook.ToolTip = Resources.Users.LblOutlook;
            ImgBtnMail.ToolTip = Resources.Users.User_LblE_Mail;
            ImgBtnTheme.ToolTip = Resources.Users.ImgBtnTheme;
            ImgBtnCalc.ToolTip = Resources.Users.ImgBtnCalculator;
            ImgBtnAganda.ToolTip = Resources.Users.ImgBtnAgenda;
            ImgBtnLogout.ToolTip = Resources.Users.ImgBtnLgnStatut;
            ImgBtnHome.ToolTip = Resources.Users.ImgBtnHome;
        }

        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnDoc );
            Commun.AddSurvol(ImgBtnEvent );
            Commun.AddSurvol(ImgBtnOutlook );
            Commun.AddSurvol(ImgBtnCalc );
            Commun.AddSurvol(ImgBtnAganda );
            Commun.AddSurvol(ImgBtnTheme );
            Commun.AddSurvol(ImgBtnMail );
            Commun.AddSurvol(ImgBtnHome);
            Commun.AddSurvol(ImgBtnLogout);
            
        }

        /// <summary>
        /// Keeps the file name from the last "/" onward, slash included, so "/x/logout.gif" yields
        /// "/logout.gif" and hover "/logout_survol.gif", appended right after "Images/ImgCommun".
        /// The site path here comes from session "SitePath", not from the application setting used
        /// by the menu.
        /// </summary>
        private void AddSurvolToLoginStatus(LoginStatus lngStatus)
        {
            string strFileActif = lngStatus.LogoutImageUrl.Substring(lngStatus.LogoutImageUrl.LastIndexOf("/"));
            string strFile = lngStatus.LogoutImageUrl.Substring(lngStatus.LogoutImageUrl.LastIndexOf("/"));

            string FileLinkSurvol = strFileActif.Remove(strFileActif.LastIndexOf("."))+ "_survol" + strFileActif.Substring(strFileActif.LastIndexOf("."));

            string FileLink =strFile ;
            lngStatus.Attributes.Add("onmouseover", "this.src='/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun" + FileLinkSurvol + "';");
            lngStatus.Attributes.Add("onmouseout", "this.src='/" + HttpContext.Current.Session["SitePath"].ToString() + "/App_Themes/" + Profile.Theme + "_" + Profile.Culture + "/Images/ImgCommun" + FileLink + "';");
        }
        #endregion
        
        #region Evenements Controls

        #region Boites à Outils

        /// <summary>
        /// Each toolbox handler passes a fixed keyword to Commun.BoiteOutils; only the mail handler
        /// adds a condition.
        /// </summary>
        protected void ImgBtnTheme_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Theme");
        }

        protected void ImgBtnMail_Click(object sender, ImageClickEventArgs e)
        {
            // Acts only when both click coordinates are non-zero; a click reported at 0 on either
            // axis does nothing.
            if (e.X != 0 && e.Y != 0)  Commun.BoiteOutils("Mail");
        }

        protected void LgnStatut_LoggingOut(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("LogOut");
        }

        protected void ImgBtnHome_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Home");
        }

        protected void ImgBtnAganda_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Calendrier");
        }
    
        protected void ImgBtnCalc_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Calculatrice");
        }

        protected void ImgBtnOutlook_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Outlook");
        }

        protected void ImgBtnEvent_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Evenement");
        }
    
        protected void ImgBtnDoc_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Document");
        }  
        #endregion
       
        #endregion
    }
}
