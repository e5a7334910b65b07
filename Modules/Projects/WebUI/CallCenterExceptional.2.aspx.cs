using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    /// <summary>
    /// Page utilisée pour la gestion des exceptionnels dans le LTC
    /// </summary>
    public partial class Modules_Projects_WebUI_CallCenterExceptional : PageBase
    {
    }
}
