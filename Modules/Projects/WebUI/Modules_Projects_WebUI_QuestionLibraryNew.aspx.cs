/*
 * Sets the title of the new question library page whenever the page loads, and does nothing else.
 */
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
    public partial class Modules_Projects_WebUI_QuestionLibraryNew : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on postbacks too, because no IsPostBack check guards the assignment.
            Page.Title = Resources.Messages.PageTitle_LblNewQuestionLibrary;

        }
    }
}
