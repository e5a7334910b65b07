using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Resources;
using System.Data.SqlClient;
using Objects.Commun;
using System.Web.SessionState;
using System.Web.Services;
using System.Web.Script.Serialization;
using System.Web.Configuration;
using System.Xml.Xsl;
using System.Xml.XPath;
using System.Security.Cryptography;
using System.Net.Security;


namespace Modules.Projects.WebUI
{
    public partial class modules_projects_controls_datavisibility : System.Web.UI.UserControl
    {


    }

}
