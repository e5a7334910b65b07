/*
 * Backs the authentication header with two image fields and an empty load handler, so nothing in
 * this class changes either image at run time.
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
    /// Controle de header de l'authentification
    /// </summary>
    public class Masters_Commun_Controls_HeaderAuthentification : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.Image ImgHeader1;
        protected System.Web.UI.WebControls.Image ImgHeader2;

        #region Objets Statiques

        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        /// <summary>
        /// Casts Context.ApplicationInstance to ASP.global_asax so members of the Global.asax class
        /// can be reached; the getter throws InvalidCastException if the instance is of another
        /// type.
        /// </summary>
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
