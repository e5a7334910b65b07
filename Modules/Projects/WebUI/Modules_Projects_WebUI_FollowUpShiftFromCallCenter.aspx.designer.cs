namespace Modules.Projects.WebUI {
    public partial class Modules_Projects_WebUI_FollowUpShiftFromCallCenter {
        protected global::System.Web.UI.HtmlControls.HtmlHead Head1;
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected global::ASP.modules_projects_controls_followupshiftfromcallcenter_ascx FollowUpShiftFromCallCenter1;
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected global::System.Web.UI.WebControls.Panel PnlParameterEdit;
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;
    }
}
