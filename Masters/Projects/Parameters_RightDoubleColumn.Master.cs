/*
 * Sets the browser title for pages that use this two-placeholder master page. The title always
 * starts from the application title resource. When the session holds a Numtraitement code, a
 * module label and a treatment label are appended, both fetched through
 * BLL.CommunManager.ReferencesGetLabel in the profile's culture. The Profile and
 * ApplicationInstance properties cast the current context's objects to the site's typed profile
 * and application classes.
 */
using System;

using System.Web.UI;
namespace Masters.Projects
{
    
    public class Masters_Parameters_RightDoubleColumn : System.Web.UI.MasterPage
    {
        #region Controls
        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected ASP.masters_projects_controls_header_ascx Header1;
        /// <summary>
        /// Cph1 and Cph2 are the two content regions that content pages fill.
        /// </summary>
        protected System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        protected System.Web.UI.WebControls.ContentPlaceHolder Cph2;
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
            // The plain application title is set first, so it stays as the title when the session
            // holds no code.
            this.Page.Title = Resources.Messages.PageTitle_LblAppTitle;
            // Any non-null code passes here, whatever its length.
            if (Session["Numtraitement"] != null)
            {
                //Get module
                if (Session["Numtraitement"].ToString().StartsWith("ED", StringComparison.Ordinal))
                {
                    // Codes beginning with "ED" (ordinal, case-sensitive match) share the fixed
                    // module key "06" instead of using their own prefix.
                    strModule = BLL.CommunManager.ReferencesGetLabel(
                            "KeyCode", "06", "MNUMODULE", Profile.Culture);
                }
                else
                {
                    // Other codes use their own two-character prefix (or the whole code if shorter)
                    // as the module key. For example, "AB12" gives "AB".
                    string strCode = Session["Numtraitement"].ToString();
                    strModule = BLL.CommunManager.ReferencesGetLabel(
                            "KeyCode", strCode.Length >= 2 ? strCode.Substring(0, 2) : strCode, "MNUMODULE", Profile.Culture);
                }

                //Get treat
                strTreat = BLL.CommunManager.ReferencesGetLabel(
                     "KeyCode", Session["Numtraitement"].ToString(), Session["EditionTreat"].ToString(), Profile.Culture);

                // For example, a module label M and a treatment label T give "<app title> - M :
                // T".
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
