using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.SqlClient;
using Objects.Commun;
using System.Xml.XPath;
using System.Xml.Xsl;
using Profile = System.Web.Profile.ProfileBase;
using System.Xml.Serialization;

public partial class Masters_CallCenter_Controls_Header : System.Web.UI.UserControl
{

}
