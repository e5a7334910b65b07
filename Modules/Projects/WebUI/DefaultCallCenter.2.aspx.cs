using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Supportcall;
using Supportcall.Classes;
using Supportcall.Classes.AccessData;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_DefaultCallCenter : SupportcallPage
    {
    }
}
