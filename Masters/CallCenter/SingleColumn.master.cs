using System.Web;
using System.Web.Profile;
using Objects.Commun;
using System.Xml.XPath;
using System.Xml.Xsl;

public partial class Masters_CallCenter_SingleColumn : System.Web.UI.MasterPage
{
 
}
