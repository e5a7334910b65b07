/*
 * ASP.NET Web Forms page class with no server-side logic of its own.
 */
using System;
using System.Web.UI;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_ConfirmDeletePatient : Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
