/*
 * Gives the sheet management page its title on each load and keeps no other state or logic.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_EventSheetManagement : System.Web.UI.Page
    {
        #region " Event "

        protected void Page_Load(object sender, EventArgs e)
        {
            // The title is read from the Messages resources, so its text can vary with the current
            // UI culture.
            Page.Title = Resources.Messages.PageTitle_LblSheetManagement;

        }


        #endregion
    }
}
