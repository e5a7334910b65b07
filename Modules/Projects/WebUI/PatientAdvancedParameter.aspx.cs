/*
 * Web Forms page class whose only member is an empty load handler.
 */
using System;
using System.Web.UI;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_PatientAdvancedParameter : Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
