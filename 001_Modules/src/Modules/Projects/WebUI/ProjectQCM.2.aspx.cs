using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Modules.Commun.WebUI;
using Objects.Commun;
using Objects.WebUI.Commun;
using Data;
using System.Data.SqlClient;
using Objects.Commun.Log;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_QuestionLibraryNew : System.Web.UI.Page
    {
        /// <summary>
        /// Sets the browser title from the localized resource on every request, postbacks included;
        /// the rest of the page is built by its markup.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Title comes from the Messages resources, so it follows the current UI culture.
            Page.Title = Resources.Messages.PageTitle_LblNewQuestionLibrary;

        }
    }
}
