using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Xml.XPath;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI {
    public partial class Modules_Projects_WebUI_AreaEdit {
		
		/// <summary>
		/// WebPartManager1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
		
		/// <summary>
		/// AreaEdit1 Control
		/// </summary>
		protected global::ASP.modules_projects_controls_questionnaires_areaedit_ascx AreaEdit1;
		
		/// <summary>
		/// WebPartZone1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
		
		/// <summary>
		/// PnlActionEdit Control
		/// </summary>
		protected global::System.Web.UI.WebControls.Panel PnlActionEdit;
		
		/// <summary>
		/// form1 Control
		/// </summary>
		protected global::System.Web.UI.HtmlControls.HtmlForm form1;
		
		/// <summary>
		/// Profile property.
		/// </summary>
		 protected new ProfileCommon Profile
		{
		  get { return ((ProfileCommon)(this.Context.Profile)); }
		}
		
		/// <summary>
		/// ApplicationInstance property.
		/// </summary>
		 protected new ASP.global_asax ApplicationInstance
		{
		  get { return ((ASP.global_asax)(this.Context.ApplicationInstance)); }
		}
    }
}
