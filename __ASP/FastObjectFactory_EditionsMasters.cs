/*
 * Provides one static method per edition master type, each returning a new instance typed as
 * object. Nothing else is stored or shared between calls.
 */
using System.Resources;
using System.Security.Permissions;
using System.Web;
using System.Web.Caching;
using System.Web.Compilation;
using System.Web.Hosting;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace __ASP {
    internal class FastObjectFactory_app_web_1eounkem
    {
        /// <summary>
        /// The private empty constructor keeps the holder class itself from being instantiated,
        /// leaving only the static methods.
        /// </summary>
        private FastObjectFactory_app_web_1eounkem() { }

        static object Create_ASP_masters_editions_default_master()
        {
            return new ASP.masters_editions_default_master();
        }

        static object Create_ASP_masters_editions_doublecolumn_master()
        {
            return new ASP.masters_editions_doublecolumn_master();
        }

        static object Create_ASP_masters_editions_thirdcolumn_master()
        {
            return new ASP.masters_editions_thirdcolumn_master();
        }

        static object Create_ASP_masters_editions_singlecolumn_master()
        {
            return new ASP.masters_editions_singlecolumn_master();
        }
    }
}
