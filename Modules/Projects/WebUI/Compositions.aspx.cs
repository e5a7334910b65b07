/*
 * Code-behind whose load handler is empty, so the page adds no server-side logic of its own when
 * it loads.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_Compositions : System.Web.UI.Page
    {
        #region Evènement Page_Load

        protected void Page_Load(object sender, EventArgs e)
        {
        }

        #endregion
    }
}
