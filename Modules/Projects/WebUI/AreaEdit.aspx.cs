/*
 * ASP.NET page class whose load handler does no work on any request.
 */
using System;
using System.Web.UI;

namespace Modules.Projects.WebUI {
    
    
    public partial class Modules_Projects_WebUI_AreaEdit : System.Web.UI.Page {
		
		protected void Page_Load(object sender, EventArgs e)
		{
		}
    }
}
