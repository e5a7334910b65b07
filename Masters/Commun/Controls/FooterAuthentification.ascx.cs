/*
 * Fills the authentication footer's version label. On every load, postbacks included, Page_Load
 * writes the text returned by GetCurrentAppContext into LblInstallationVersion; the typed Profile
 * and ApplicationInstance accessors match those of the other controls.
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
    /// Controle de pied de page de l'authentification
    /// </summary>
    public class Masters_Commun_Controls_FooterAuthentification : System.Web.UI.UserControl
    {
        protected Anthem.Label LblInstallationVersion;

        #region Objets Statiques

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
            // Assigned on each request, so any text the label held before this point in the page
            // life cycle is overwritten.
            LblInstallationVersion.Text = Objects.Commun.Commun.GetCurrentAppContext();
        }
        #endregion
    }
}
