using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.SqlTypes;
using Objects.Commun;
using Resources;

namespace Modules.Projects.WebUI
{
    public partial class modules_projects_controls_questionnaires_arearank : System.Web.UI.UserControl
    {
    }

}
