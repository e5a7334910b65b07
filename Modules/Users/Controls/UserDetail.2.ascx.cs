/********************************************************************************************************************************************************
*   File Name           :   Modules/Users/Controls/UserDetail.ascx.cs
*   Description         :   this the class for User Detail control
********************************************************************************************************************************************************/
#region using directives
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.Common;

using Resources;
using Anthem;

using AnthemExtensions;
using skmMenu;

using Customer.Modules.Framework;
using Customer.Objects;
using Customer.Services;
using Customer.Lib;
using Customer.Settings;
#endregion

namespace Modules.Users.Controls
{
    public partial class Modules_Users_Controls_UserDetail : System.Web.UI.UserControl
    {
        /*********************************************************************************
		*   Function Name       :   Page_Load
		*   Description         :   This function is executed after the PageInit() function
		*                           Put further code initialization here
		**********************************************************************************/
		protected void Page_Load(Object sender,EventArgs e)
        {
        }
    }
}
