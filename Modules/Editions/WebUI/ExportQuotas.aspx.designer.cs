namespace Modules.Editions.WebUI {
    
    
    public partial class Modules_Editions_WebUI_ExportQuotas {
        protected global::CrystalDecisions.Web.CrystalReportViewer CrystalReportViewer1;
        protected global::System.Web.UI.WebControls.Panel Panel1;
    }
}
