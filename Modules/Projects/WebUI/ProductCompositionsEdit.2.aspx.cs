/*
 * The page's load handler is empty, so this code sets no title, session value or control state
 * when the page loads.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Data;
using Objects.Commun;
using System.Data.SqlClient;
using Objects.WebUI.Commun;


namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_ProductCompositionsEdit : System.Web.UI.Page
    {
        #region " Initiliasation "

        /// <summary>
        /// First loads and postbacks both take this same empty path.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
          

        }

       
   

        #endregion

    }
}
