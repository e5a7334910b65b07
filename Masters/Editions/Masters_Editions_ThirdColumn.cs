/*
 * Sets the title for the three-column edition layout, which declares a header, an image strip,
 * three content regions Cph1 to Cph3 and a footer. Page_Load builds the title from Numtraitement
 * and EditionTreat as the single-column layout does, with labels looked up in the profile culture.
 */
namespace Masters.Editions {
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.SessionState;
    using System.Web.Profile;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    
    
    public class Masters_Editions_ThirdColumn : System.Web.UI.MasterPage {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::ASP.masters_editions_controls_header_ascx Header1;
        
        protected global::System.Web.UI.WebControls.Image ImgBarre;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph2;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph3;
        
        protected global::ASP.masters_editions_controls_footer_ascx Footer1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
        
        protected void Page_Load(object sender, EventArgs e) {
            String sMnuTreatDesc = "";
            String sEditTreatDesc = "";
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // Only a code of exactly four characters extends the title; "ED12" gets menu key 06,
            // and a null or shorter code keeps the bare application title.
            if (((this.Session["Numtraitement"] != null) 
                        && (this.Session["Numtraitement"].ToString().Length == 4)))
            {
                if ((this.Session["Numtraitement"].ToString().Substring(0, 2).Equals("ED")))
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", "06", "MNUMODULE", Profile.Culture);
                }
                else 
                {
                    sMnuTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                }
                // EditionTreat must be in session whenever the guard passes.
                sEditTreatDesc = BLL.CommunManager.ReferencesGetLabel("KeyCode", this.Session["Numtraitement"].ToString(), this.Session["EditionTreat"].ToString(), Profile.Culture);
                this.Page.Title = Resources.Messages.PageTitle_LblAppTitle + " - " + sMnuTreatDesc + " : " + sEditTreatDesc;
            }
        }
        
        /// <summary>
        /// Request profile cast to ProfileCommon; its Culture drives every label lookup above.
        /// </summary>
        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
