/*
 * Sets the parameter edit page's browser title from a localized resource string on each load.
 */
using System;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Commun_WebUI_ParameterEdit : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            this.Page.Title = Resources.Messages.PageTitle_LblEditParameter;
        }
    }
}
