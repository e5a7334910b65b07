// ------------------------------------------------------------------------
// Modules/Projects/WebUI/UserReplacements.aspx.cs
// ------------------------------------------------------------------------/
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Commun;

namespace Modules.Projects.WebUI
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_WebUI_UserReplacements : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
    {
        /// <summary>
        /// Sets Session["Numtraitement"] to the user-replacement constant on every load. The Commun
        /// alias points at Objects.Commun.Commun, the class the other pages take their constants
        /// from. The key is shared with those pages, so whichever page loaded last decides its
        /// value.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Commun.USERREPLACEMENSTTREAT;
        }
        
        /// <summary>
        /// This page's only web part connection; nothing in this class configures it.
        /// </summary>
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        
        /// <summary>
        /// Unlike the other pages' control fields, this one and UserReplacementDetail1 are typed by
        /// the control's code-behind class rather than an ASP control type.
        /// </summary>
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_UserReplacementList UserReplacementList1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_UserReplacementDetail UserReplacementDetail1;
        
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
        /// <summary>
        /// Empty override skips the check that a control needing a server form is rendered inside
        /// one.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }

        /// <summary>
        /// Casts the request's profile to ProfileCommon and throws if the configured profile has
        /// another type.
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                return ((ProfileCommon)(this.Context.Profile));
            }
        }

		protected global::ASP.global_asax ApplicationInstance
		{
			get
			{
				return (global::ASP.global_asax)(this.Context.ApplicationInstance);
			}
		}
    }
}
