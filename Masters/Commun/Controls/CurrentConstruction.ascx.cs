/*
 * Shows a site-under-construction notice through one image field, with a load handler that does
 * nothing and two typed accessors for the current profile and application instance.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
namespace Masters.Commun.Controls
{
    /// <summary>
    /// Contrôle d'affichage du site en construction
    /// </summary>
    public class Masters_Commun_Controls_CurrentConstruction : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.Image ImgConstruction;

        #region Objets Statiques

        /// <summary>
        /// Hides the base Profile by casting Context.Profile to ProfileCommon, so a profile of
        /// another type makes this getter throw InvalidCastException.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        #endregion

        #region Evenements
        protected void Page_Load(object sender, EventArgs e)
        {

        }
        #endregion
    }
}
