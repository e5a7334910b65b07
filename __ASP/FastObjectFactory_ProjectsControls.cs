/*
 * Provides one static creation method per Projects control class, each returning a new instance
 * typed as object. All twelve have the same shape, static, parameterless and returning object, so
 * any one of them fits a single delegate type. None of them reads or writes shared state of its
 * own.
 */
namespace __ASP {
    
    #pragma warning disable 1591
    
    /// <summary>
    /// The class is internal and its constructor private, so it cannot be instantiated and only
    /// holds the static methods.
    /// </summary>
    internal class FastObjectFactory_app_web_x1kqsnv5 {
        
        private FastObjectFactory_app_web_x1kqsnv5() {
        }
        /// <summary>
        /// Each method just calls the parameterless constructor of its control and returns the
        /// result.
        /// </summary>
        private static object Create_ASP_modules_projects_controls_projecthelpermanagement_ascx() {
            return new ASP.modules_projects_controls_projecthelpermanagement_ascx();
        }
        private static object Create_ASP_modules_projects_controls_productcompositionsnew_ascx() {
            return new ASP.modules_projects_controls_productcompositionsnew_ascx();
        }
        private static object Create_ASP_modules_projects_controls_medicalstructedit_ascx() {
            return new ASP.modules_projects_controls_medicalstructedit_ascx();
        }
        private static object Create_ASP_modules_projects_controls_followupcancellaton_ascx() {
            return new ASP.modules_projects_controls_followupcancellaton_ascx();
        }
        /// <summary>
        /// Creates the user-replacement form; its constructor reads the string resource on first
        /// use, and its tree is built only later, in FrameworkInitialize.
        /// </summary>
        private static object Create_ASP_modules_projects_controls_userreplacementsnew_ascx() {
            return new ASP.modules_projects_controls_userreplacementsnew_ascx();
        }
        /// <summary>
        /// Creates the therapeutic-class code list control; as with the form above, its children do
        /// not exist until FrameworkInitialize runs.
        /// </summary>
        private static object Create_ASP_modules_projects_controls_therapeuticclass1codelist_ascx() {
            return new ASP.modules_projects_controls_therapeuticclass1codelist_ascx();
        }
        private static object Create_ASP_modules_projects_controls_actionnew_ascx() {
            return new ASP.modules_projects_controls_actionnew_ascx();
        }
        private static object Create_ASP_modules_projects_controls_projectformsdep_ascx() {
            return new ASP.modules_projects_controls_projectformsdep_ascx();
        }
        private static object Create_ASP_modules_projects_controls_actionlist_ascx() {
            return new ASP.modules_projects_controls_actionlist_ascx();
        }
        private static object Create_ASP_modules_projects_controls_actionedit_ascx() {
            return new ASP.modules_projects_controls_actionedit_ascx();
        }
        private static object Create_ASP_modules_projects_controls_eventlist_ascx() {
            return new ASP.modules_projects_controls_eventlist_ascx();
        }
        private static object Create_ASP_modules_projects_controls_multicriteriasearch_ascx() {
            return new ASP.modules_projects_controls_multicriteriasearch_ascx();
        }
    }
}

#pragma warning restore 1591
