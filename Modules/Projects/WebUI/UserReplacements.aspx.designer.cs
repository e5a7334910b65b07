using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Xml.XPath;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI {
    public partial class Modules_Projects_WebUI_UserReplacements : System.Web.UI.Page {
		
		/// <summary>
		/// ConnexionStatic1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic1;
		
		/// <summary>
		/// WebPartManager1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
		
		/// <summary>
		/// WebPartZone1 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
		
		/// <summary>
		/// UserReplacementList1 Control
		/// </summary>
		protected global::ASP.modules_projects_controls_userreplacementlist_ascx UserReplacementList1;
		
		/// <summary>
		/// WebPartZone2 Control
		/// </summary>
		protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
		
		/// <summary>
		/// UserReplacementDetail1 Control
		/// </summary>
		protected global::ASP.modules_projects_controls_userreplacementdetail_ascx UserReplacementDetail1;
    }
}
