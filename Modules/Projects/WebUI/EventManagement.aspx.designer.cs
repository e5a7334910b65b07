using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Xml.XPath;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI {
    public partial class Modules_Projects_WebUI_EventManagement : System.Web.UI.Page {
		
		/// <summary>
		/// Wpc1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartConnection Wpc1;
		
		/// <summary>
		/// Wpc2 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartConnection Wpc2;
		
		/// <summary>
		/// WebPartManager1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
		
		/// <summary>
		/// ProjectHeader1 Control
		/// </summary>
		protected global::ASP.modules_projects_controls_projectheader_ascx ProjectHeader1;
		
		/// <summary>
		/// WebPartZone1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
		
		/// <summary>
		/// EventList1 Control
		/// </summary>
		protected global::ASP.modules_projects_controls_eventlist_ascx EventList1;
		
		/// <summary>
		/// WebPartZone2 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
		
		/// <summary>
		/// EventDetail1 Control
		/// </summary>
		protected global::ASP.modules_projects_controls_eventdetail_ascx EventDetail1;
		
		/// <summary>
		/// WebPartZone3 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone3;
		
		/// <summary>
		/// Profile property.
		/// </summary>
		 public new ProfileCommon Profile
		{
		  get { return ((ProfileCommon)(this.Context.Profile)); }
		}
		
		/// <summary>
		/// ApplicationInstance property.
		/// </summary>
		 public new ASP.global_asax ApplicationInstance
		{
		  get { return ((ASP.global_asax)(this.Context.ApplicationInstance)); }
		}
    }
}
