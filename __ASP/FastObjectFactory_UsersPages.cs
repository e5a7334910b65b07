/*
 * Holds one static creation method per Users page type, covering twelve pages. Each method returns
 * a fresh instance of its page typed as object. None of them takes arguments or touches shared
 * state, so the page types' own constructors do all the setup. The private constructor means the
 * class is never instantiated, and its methods are reached only as statics.
 */
namespace __ASP { 
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    
    
    internal class FastObjectFactory_app_web_ewow200n {
        /// <summary>
        /// Private and empty, so no instance of the factory can be made outside the class.
        /// </summary>
        private FastObjectFactory_app_web_ewow200n() {
        }
        /// <summary>
        /// Each Create_ method has the same parameterless shape returning object; a new page
        /// instance comes back on every call, and nothing is cached.
        /// </summary>
        private static object Create_ASP_modules_users_webui_usernew_aspx() {
            return new ASP.modules_users_webui_usernew_aspx();
        }
        private static object Create_ASP_modules_users_webui_connectionmanagement_aspx() {
            return new ASP.modules_users_webui_connectionmanagement_aspx();
        }
        private static object Create_ASP_modules_users_webui_projectauthorizations_aspx() {
            return new ASP.modules_users_webui_projectauthorizations_aspx();
        }
        private static object Create_ASP_modules_users_webui_login_aspx() {
            return new ASP.modules_users_webui_login_aspx();
        }
        private static object Create_ASP_modules_users_webui_usertheme_aspx() {
            return new ASP.modules_users_webui_usertheme_aspx();
        }
        private static object Create_ASP_modules_users_webui_userchangepassword_aspx() {
            return new ASP.modules_users_webui_userchangepassword_aspx();
        }
        private static object Create_ASP_modules_users_webui_ldaplogin_aspx() {
            return new ASP.modules_users_webui_ldaplogin_aspx();
        }
        private static object Create_ASP_modules_users_webui_useredit_aspx() {
            return new ASP.modules_users_webui_useredit_aspx();
        }
        private static object Create_ASP_modules_users_webui_user_aspx() {
            return new ASP.modules_users_webui_user_aspx();
        }
        private static object Create_ASP_modules_users_webui_userlanlguage_aspx() {
            return new ASP.modules_users_webui_userlanlguage_aspx();
        }
        private static object Create_ASP_modules_users_webui_authorization_aspx() {
            return new ASP.modules_users_webui_authorization_aspx();
        }
        private static object Create_ASP_modules_users_webui_useroption_aspx() {
            return new ASP.modules_users_webui_useroption_aspx();
        }
    }
}
