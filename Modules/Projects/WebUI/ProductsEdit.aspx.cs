using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_ProductsEdit : System.Web.UI.Page
    {
        /// <summary>
        /// Page the load.
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Takes the title from the Messages resources so it follows the request culture; the
            // markup head is empty, so without this line the page has no title.
            Page.Title = Resources.Messages.PageTitle_LblEditProducts;
        }
    }
}
