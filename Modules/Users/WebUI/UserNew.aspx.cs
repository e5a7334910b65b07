/*
 * Code-behind whose fields hold the page's server controls, including the UserNew user control,
 * and whose load handler sets the title from localized resources; IRequiresSessionState gives it
 * read-write session access.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using Resources;

namespace Modules.Users.WebUI
{
    public partial class Modules_Users_WebUI_UserNew : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// ASP.NET fills each of these fields from the markup control whose ID matches the field
        /// name.
        /// </summary>
        protected System.Web.UI.HtmlControls.HtmlHead Head1;
        protected System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        /// <summary>
        /// The ASP type name is generated from the UserNew.ascx path, so moving or renaming that
        /// control changes it.
        /// </summary>
        protected ASP.modules_users_controls_usernew_ascx UserNew1;
        protected System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected System.Web.UI.WebControls.Panel PnlUserNew;
        protected System.Web.UI.HtmlControls.HtmlForm form1;

        protected void Page_Load(object sender, EventArgs e)
        {
            // Replaces the markup title with the localized resource text on every request.
            Page.Title = Resources.Messages.PageTitle_LblAddUser;
        }
    }


}
