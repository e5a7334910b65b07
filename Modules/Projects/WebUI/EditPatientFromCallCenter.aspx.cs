using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Resources;

namespace Modules.Projects.WebUI
{
    /// <summary>
    /// EditPatientFromCallCenter page is the edit page of a Patient from the calls center
    /// </summary>
    public partial class Modules_Projects_WebUI_EditPatientFromCallCenter : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Sets the title from the Messages resources on each load, giving the pop-up a title in
        /// the user's language instead of a fixed one.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Modify the title according to the current language
            Page.Title = global::Resources.Messages.PageTitle_LblEditPatient;
        }
    }
}
