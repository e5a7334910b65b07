using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace Modules.Projects.WebUI
{
    public partial class modules_projects_controls_followupsend : System.Web.UI.UserControl
    {

    }
}
