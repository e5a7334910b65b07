using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;


namespace Modules.Commun.WebUI
{
    /// <summary>
    /// Implements IRequiresSessionState so Session is available in Page_Load; removing it would
    /// leave Session unusable on this page.
    /// </summary>
    public class Modules_Commun_WebUI_DefaultParameter : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        protected global::ProfileCommon Profile { get { return (global::ProfileCommon)this.Context.Profile; } }
        protected global::ASP.global_asax ApplicationInstance { get { return (global::ASP.global_asax)this.Context.ApplicationInstance; } }
        /// <summary>
        /// Session["Numtraitement"] must be set before this page loads; if it is missing, ToString
        /// throws NullReferenceException.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            //*************Ajouter le numero de traitement a la session *********
            Session["PreviousPath"] = Session["Numtraitement"].ToString();
            //*************fin: Ajouter le numero de traitement a la session *********

        }
    }
}
