#region

using System.Web.UI;
using App.VSProject;

#endregion

namespace Modules.Interfaces.WebUI
{
    /// <summary>
    /// Page par défaut
    /// </summary>
    public partial class DefaultInterfaces : Page_VSM
    {
    }
}
