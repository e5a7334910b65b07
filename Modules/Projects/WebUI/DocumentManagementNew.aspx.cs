using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;
using System.Data.SqlClient;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_DocumentManagementNew : System.Web.UI.Page
    {
        #region " Event "

        ///----------------------------------------------------------------------------------------------
        /// <summary>   Handles the Page Load event of the control. </summary>
        /// <param name="sender">   The source of the event. </param>
        /// <param name="e">        The <see cref="EventArgs" /> instance containing the event data. </param>
        ///----------------------------------------------------------------------------------------------
        protected void Page_Load(object sender, EventArgs e)
        {
            // Sets the browser title from the localized resource on every request; document
            // creation itself happens in controls declared in the markup, not in this handler.
            Page.Title = Resources.Messages.PageTitle_LblNewDocument;

        }

        #endregion

    }
}
