/*
 * Single-placeholder master page that sets the page title. It always uses the application title
 * resource, and adds module and treatment labels only when Session["Numtraitement"] holds a code
 * of exactly four characters. Both labels come from BLL.CommunManager.ReferencesGetLabel in the
 * profile's culture. Codes beginning with "ED" use the module key "06", and other codes use their
 * first two characters.
 */
using System;

using System.Web.UI;
namespace Masters.Projects
{
    
    public class Masters_Parameters_SingleColumn : System.Web.UI.MasterPage
    {
        #region Controls
        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected ASP.masters_projects_controls_header_ascx Header1;
        /// <summary>
        /// The only content region that pages using this master fill.
        /// </summary>
        protected System.Web.UI.WebControls.ContentPlaceHolder ContentPlaceHolder1;
        protected ASP.masters_projects_controls_footer_ascx Footer1;
        protected System.Web.UI.HtmlControls.HtmlForm form1;
        #endregion
        #region Profile
        /// <summary>
        /// Profile component
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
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
            // Requiring exactly four characters means Substring(0, 2) below always has two
            // characters to take. A code of any other length, such as "AB1", leaves only the
            // application title.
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
                    // For example, "AB12" gives the module key "AB".
                    strModule = BLL.CommunManager.ReferencesGetLabel(
                            "KeyCode", Session["Numtraitement"].ToString().Substring(0, 2), "MNUMODULE", Profile.Culture);
                }

                //Get treat
                strTreat = BLL.CommunManager.ReferencesGetLabel(
                     "KeyCode",Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);

                // Module label M and treatment label T give "<app title> - M : T".
                Page.Title = Resources.Messages.PageTitle_LblAppTitle + " - " + strModule + " : " + strTreat;

            }
        }
        #endregion
    }
}
