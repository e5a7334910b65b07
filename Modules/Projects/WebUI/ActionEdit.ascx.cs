using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.SqlClient;
using System.Xml.Xsl;
using System.Xml.XPath;
using Objects.Commun;
using System.Xml.Serialization;
using Resources;

namespace Modules.Projects.WebUI
{
    public partial class modules_projects_controls_actionedit : System.Web.UI.UserControl
    {

    }

}
