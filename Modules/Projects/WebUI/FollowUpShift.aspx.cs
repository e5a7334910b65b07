using System.Web.Mail;
using Microsoft.VisualBasic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Modules.Projects.WebUI;

namespace Modules.Projects.WebUI
{
    /// <summary>
    ///	Impression de FollowUpShift.
    /// </summary>
    public partial class Modules_Projects_WebUI_FollowUpShift : Page
    {
    }
}
