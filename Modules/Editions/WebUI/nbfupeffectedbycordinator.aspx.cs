using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
namespace Modules.Editions.WebUI
{
    /// <summary>
    /// Summary description for WebUI
    /// </summary>
    public partial class Modules_Editions_WebUI_NbFupEffectedByCordinator : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        #region Variables declaration

        #region controls
        // The controls are declared and built in NbFupEffectedByCordinator.WebParts.aspx.cs.
        #endregion

        #endregion
     
        #region Events
        /// <summary>
        /// Method used for load event  
        /// </summary>
        /// <param name="sender">source of the event</param>
        /// <param name="e">argument of the event</param>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every load, postbacks included, so the session always names this report's
            // treatment while the page is in use.
            Session["Numtraitement"] = Objects.Commun.Commun.NBEFUPRELISEBYCORDINATOR;
        }
        #endregion

        /// <summary>
        /// Typed access to the current user's profile.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

    }
}
