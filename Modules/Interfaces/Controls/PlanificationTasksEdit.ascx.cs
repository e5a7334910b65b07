#region Using

using System.Security.Cryptography;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using Objects.Commun;
using Objects.Interfaces;
using Objects.Users;

#endregion

namespace Modules.Interfaces.Controls
{
    public partial class Modules_Interfaces_Controls_PlanificationTasksEdit : System.Web.UI.UserControl
    {

        #region ProfileCommon About current user

        /// <summary>
        /// Provide profile of current user context
        /// </summary>
        protected new ProfileCommon Profile { get { return (ProfileCommon)base.Context.Profile; } }

        #endregion

        #region Application about all web application

        /// <summary>
        /// Provide context of the application
        /// </summary>
        protected new ASP.global_asax ApplicationInstance { get { return (ASP.global_asax)base.Context.ApplicationInstance; } }

        #endregion
    }
}
