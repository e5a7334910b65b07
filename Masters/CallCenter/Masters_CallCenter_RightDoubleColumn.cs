/*
 * Declares the two-column call-centre layout's controls as fields: head, header, two content
 * placeholders, call-centre footer and form. It builds on the parameters master and adds Profile
 * and ApplicationInstance accessors typed to the site's classes.
 */
namespace Masters.CallCenter {
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;


    /// <summary>
    /// Code-behind of ~/Masters/CallCenter/RightDoubleColumn.master, which was not shipped: the controls its compiled master assigns.
    /// </summary>
    public class Masters_CallCenter_RightDoubleColumn : Masters.Parameters.Masters_Parameters_Master {
        
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        
        protected global::ASP.masters_callcenter_controls_header_ascx Header1;
        
        /// <summary>
        /// Content pages fill Cph1 and Cph2 through these IDs, so renaming either breaks the pages
        /// that use this layout.
        /// </summary>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph1;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder Cph2;
        
        protected global::ASP.masters_callcenter_controls_footer_ascx Footer1;
        
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected new ProfileCommon Profile {
            get {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

        protected new ASP.global_asax ApplicationInstance {
            get {
                return ((ASP.global_asax)(this.Context.ApplicationInstance));
            }
        }
    }
}
