using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.SqlClient;
using Anthem;
using AnthemExtensions;

namespace Modules.Editions.Controls
{
    public partial class Modules_Editions_Controls_ActivityRepport : System.Web.UI.UserControl
    {
    }
}
