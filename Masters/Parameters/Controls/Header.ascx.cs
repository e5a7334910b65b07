/*
 * Drives the header bar for the Parameters pages. On every load it adds hover behaviour to nine
 * image buttons. Only on first load does it set their tooltips from resources and build the
 * vertical treatment menu. The menu is built from ModuleCode's treatment list, which is kept in
 * session and sorted by treatment code. Each treatment whose authorization for the signed-in user
 * is not DESABLED becomes a 50-pixel image item that links into the Modules folder. Each button
 * click passes a fixed toolbox name to Commun.BoiteOutils.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.Sql;
using System.Data.SqlClient;
using Objects.Commun;
using Objects.Users;
using System.Collections.Generic;
using System.Configuration;
using skmMenu;

namespace Masters.Parameters.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Masters_Parameters_Controls_Header : System.Web.UI.UserControl
    {
        // appel de la classe de gestion de Profile
        protected new ProfileCommon Profile
        {
            // Casts the request's profile to ProfileCommon so that Culture and Theme can be read;
            // the cast throws if the profile is of another type.
            get { return (ProfileCommon)this.Context.Profile; }
        }

        // Point d’entrée pour les Événements globaux d’une application
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }

        // Module whose treatments make the menu, and its home page; the Administration, Projects
        // and Editions headers, built on this one, give theirs.
        protected virtual string ModuleCode { get { return "01"; } }
        protected virtual string ModuleHomePage { get { return "DefaultParameter.aspx"; } }

        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on postbacks as well, unlike the block below, so hover behaviour is attached on
            // every request.
            this.AddSabierToControls();

            // Tooltips and menu items are set only on first load; on postbacks the earlier values
            // are left as they are.
            if (!IsPostBack)
            {
                this.InitializeGlobalization();
                CreateMenuPrincipale(); // charge les liens de la barre des unitees dans la liste
            }
          
        }
        /// <summary>
        /// methode pour charger les liens des unitees dans le menu adapté en fonction des
        /// unitees 
        /// </summary>
        private void CreateMenuPrincipale()
        {
            MnuParameters.Items.Clear();
            MnuParameters.Layout = MenuLayout.Vertical;
            string MnuUrl = "";
            string MnuRolloverUrl = "", MnuSelecteddUrl ="";
            string currenturl = HttpContext.Current.Request.Path;
            // The list is stored in session and then sorted in place there, so the loop below and
            // any later reader of this key see it in ascending treatment-code order.
            Session["MnuTreatmentList"] = BLL.CommunManager.TreatmentsList("TreatDistinctTheme", ModuleCode, Profile.Culture, "");
            ((List<Treatment>)Session["MnuTreatmentList"]).Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "TreatmentCode"));

            skmMenu.MenuItem mnuChild;
            foreach (Treatment mnu_treat in ((List<Treatment>)Session["MnuTreatmentList"]))
            {
                // Every treatment overwrites the same session key, so after the loop it holds the
                // authorization of the last treatment in the list.
                Session["MnuUserAhthorization"] = BLL.UserManager.TreatmentAuthorizationsGet("UserTreat", this.Page.User.Identity.Name, mnu_treat.TreatmentCode, Profile.Culture);
                // Only the exact code DESABLED hides an item; any other code keeps it in the menu.
                if (((TreatmentAuthorization)Session["MnuUserAhthorization"]).AuthorizationCode != "DESABLED")
                {
                        MnuUrl = mnu_treat.ImageMnuUrl;
                        // For icon.gif, the rollover name is icon_survol.gif and the selected name
                        // is icon_actif.gif. Each is the text before the last dot, then the
                        // suffix, then the extension with its dot. A name with no dot makes
                        // LastIndexOf return -1, and Remove then throws.
                        MnuRolloverUrl = MnuUrl.Remove(MnuUrl.LastIndexOf(".")) + "_survol" + MnuUrl.Substring(MnuUrl.LastIndexOf("."));
                        MnuSelecteddUrl = MnuUrl.Remove(MnuUrl.LastIndexOf(".")) + "_actif" + MnuUrl.Substring(MnuUrl.LastIndexOf("."));

                        mnuChild = new skmMenu.MenuItem();
                        // The current treatment is marked active only when the request path does
                        // not contain the module home page. Session["Numtraitement"] must be set
                        // here, or ToString throws.
                        if (mnu_treat.TreatmentCode == Session["Numtraitement"].ToString() && !currenturl.Contains(ModuleHomePage))
                        {
                            // This changes ImageMnuUrl on the object held in the session list, and
                            // only a .gif name is changed: icon.gif becomes icon_actif.gif. The
                            // rollover name was already derived from the earlier name.
                            mnu_treat.ImageMnuUrl = mnu_treat.ImageMnuUrl.Replace(".gif", "_actif.gif");
                        }

                        // The item text is raw img markup. Its src and onmouseout both use the
                        // possibly switched image, and onmouseover uses the rollover image, all
                        // under /SitePath/App_Themes/Theme_Culture/Images/ImgTreatment/.
                        mnuChild.Text = "<img src='/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + this.Profile.Theme + "_" + this.Profile.Culture + "/Images/ImgTreatment/" + mnu_treat.ImageMnuUrl + "' onmouseover=this.src='/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + this.Profile.Theme + "_" + this.Profile.Culture + "/Images/ImgTreatment/"  + MnuRolloverUrl + "' onmouseout=this.src='/" + ConfigurationManager.AppSettings["SitePath"].ToString() + "/App_Themes/" + this.Profile.Theme + "_" + this.Profile.Culture + "/Images/ImgTreatment/" + mnu_treat.ImageMnuUrl + "'>";
                        mnuChild.Width = Unit.Pixel(50);
                        // Treatment URLs are relative to the Modules folder under the configured
                        // SitePath.
                        mnuChild.Url = "/" + System.Configuration.ConfigurationManager.AppSettings["SitePath"].ToString() + "/Modules/" + mnu_treat.Url;
                        mnuChild.ToolTip = mnu_treat.TreatmentLabel;
                        MnuParameters.Items.Add(mnuChild);
                }
            };

            // Binding is done once, after every authorized item has been added.
            MnuParameters.DataBind();
        }

        public void InitializeGlobalization()
        {
            ImgBtnDoc.ToolTip = Resources.Users.LblDoc;
            ImgBtnEvent.ToolTip = Resources.Users.LblEvent;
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
            Commun.AddSurvol(ImgBtnDoc);
            Commun.AddSurvol(ImgBtnEvent);
            Commun.AddSurvol(ImgBtnOutlook);
            Commun.AddSurvol(ImgBtnCalc);
            Commun.AddSurvol(ImgBtnAganda);
            Commun.AddSurvol(ImgBtnTheme);
            Commun.AddSurvol(ImgBtnMail);
            Commun.AddSurvol(ImgBtnHome);
            Commun.AddSurvol(ImgBtnLogout);
        }

        protected void ImgBtnTheme_Click(object sender, ImageClickEventArgs e)
        {
            Commun.BoiteOutils("Theme");
        }

        protected void ImgBtnMail_Click(object sender, ImageClickEventArgs e)
        {
            // The mail action runs only when both click coordinates are nonzero, so a click
            // reported at X or Y zero does nothing.
            if (e.X != 0 && e.Y !=0)
            {
            Commun.BoiteOutils("Mail");
            }
        }

        protected void LgnStatut_LoggingOut(object sender, ImageClickEventArgs e)
        {
            // Logout uses the same toolbox call as the other buttons, with LogOut as the name.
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
    }
}
