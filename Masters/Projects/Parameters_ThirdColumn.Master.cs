/*
 * Three-placeholder master page that builds the page title. The title starts as the application
 * title resource. When Session["Numtraitement"] is exactly four characters long, it is extended
 * with a module label and a treatment label looked up through BLL.CommunManager.ReferencesGetLabel
 * in the profile's culture. The typed Profile and ApplicationInstance properties cast the current
 * context's objects for use by the page.
 */
using System;

using System.Web.UI;
namespace Masters.Projects
{
    
    public class Masters_Parameters_ThirdColumn : System.Web.UI.MasterPage
    {
        #region Controls
        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected ASP.masters_projects_controls_header_ascx Header1;
        protected System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        protected System.Web.UI.WebControls.ContentPlaceHolder Cph2;
        /// <summary>
        /// Cph1 to Cph3 are the three content regions filled by content pages.
        /// </summary>
        protected System.Web.UI.WebControls.ContentPlaceHolder Cph3;
        protected ASP.masters_projects_controls_footer_ascx Footer1;
        protected System.Web.UI.HtmlControls.HtmlForm form1;
        #endregion
        #region Page_Load
        /// <summary>
        /// Page_Load
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void Page_Load(object sender, EventArgs e)
        {
            string strModule = "";
            string strTreat = "";
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // A missing code, or one not four characters long, leaves the plain application title
            // set just above. The length check also ensures the Substring(0, 2) calls below have
            // enough characters.
            if ((Session["Numtraitement"] != null) && (Session["Numtraitement"].ToString().Length == 4))
            {
                //Get module
                if (Session["Numtraitement"].ToString().Substring(0, 2).Equals("ED"))
                {
                    strModule = BLL.CommunManager.ReferencesGetLabel(
                            "KeyCode", "06", "MNUMODULE", Profile.Culture);
                }
                else
                {
                    // Other codes use their first two characters as the key, for example "XY34"
                    // gives "XY".
                    strModule = BLL.CommunManager.ReferencesGetLabel(
                            "KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                }

                //Get treat
                strTreat = BLL.CommunManager.ReferencesGetLabel(
                     "KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);

                // The result is "<app title> - <module> : <treatment>".
                Page.Title = Resources.Messages.PageTitle_LblAppTitle + " - " + strModule + " : " + strTreat;

            }
        }
        #endregion

        #region Profile
        /// <summary>
        /// Profile component
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                // The explicit cast throws InvalidCastException if the context's profile is not a
                // ProfileCommon.
                return ((ProfileCommon)(this.Context.Profile));
            }
        }
        #endregion

        #region ApplicationInstance
        /// <summary>
        /// ApplicationInstance component
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
        #endregion

    }
}
