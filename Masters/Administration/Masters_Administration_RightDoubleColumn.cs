/*
 * Gives the two-area administration layout typed handles to the controls its markup declares, on
 * top of the base parameters master, plus typed views of the request's profile and application
 * object.
 */
namespace Masters.Administration {
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;


    /// <summary>
    /// Code-behind of ~/Masters/Administration/RightDoubleColumn.master, which was not shipped: the controls its compiled master assigns.
    /// </summary>
    public class Masters_Administration_RightDoubleColumn : global::Masters.Parameters.Masters_Parameters_Master {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::masters_administration_controls_header_ascx Header1;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        
        /// <summary>
        /// Second content area; content pages target Cph1 and Cph2 by ID to fill both.
        /// </summary>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph2;
        
        protected global::masters_administration_controls_footer_ascx Footer1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

        /// <summary>
        /// Recast from Context.ApplicationInstance on every read; the cast throws if the
        /// application object is not ASP.global_asax.
        /// </summary>
        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
