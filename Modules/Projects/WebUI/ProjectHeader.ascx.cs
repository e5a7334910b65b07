using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Xml.XPath;
using System.Data.SqlClient;
using System.Xml.Xsl;
using Objects.Commun;
using Resources;
using System.Web.Services;

namespace Modules.Projects.WebUI
{
    public partial class modules_projects_controls_projectheader : System.Web.UI.UserControl, System.Web.SessionState.IRequiresSessionState
    {

    }

}
