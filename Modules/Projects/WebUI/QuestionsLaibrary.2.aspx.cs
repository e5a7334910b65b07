/*
 * Code-behind for a Web Forms page that holds two user controls, a list and a detail view, each in
 * its own web part zone, plus a web part connection.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.WebUI
{
    public class Modules_Projects_WebUI_QuestionsLaibrary : System.Web.UI.Page
    {
        protected WebPartManager WebPartManager1;
        protected WebPartConnection Wpc2;
        protected WebPartZone WebPartZone1;
        protected ASP.modules_projects_controls_questionlibrarylist_ascx QuestionLibraryList1;
        protected WebPartZone WebPartZone2;
        protected ASP.modules_projects_controls_questionlibrarydetail_ascx QuestionLibraryDetail1;

        /// <summary>
        /// The load handler does nothing, so the page adds no behavior of its own.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
