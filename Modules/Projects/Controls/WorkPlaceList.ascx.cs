using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Brivelor.Modules.Projects.Controls;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Work Place List
    /// </summary>
    public partial class Modules_Projects_Controls_WorkPlaceList : UserControlWorkPlaceList
    {
    }
}
