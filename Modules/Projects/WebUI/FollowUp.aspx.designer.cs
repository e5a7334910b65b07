namespace Modules.Projects.WebUI {
    public partial class Modules_Projects_WebUI_FollowUp {
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic1;
        protected global::System.Web.UI.WebControls.WebParts.WebPartConnection ConnexionStatic2;
        protected global::System.Web.UI.WebControls.WebParts.WebPartManager WebPartManager1;
        protected global::ASP.modules_projects_controls_projectheader_ascx ProjectHeader1;
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone1;
        protected global::ASP.modules_projects_controls_followupmanagment_ascx FollowUpManagment1;
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone2;
        protected global::ASP.modules_projects_controls_datavisibility_ascx DataVisibility1;
        protected global::System.Web.UI.WebControls.WebParts.WebPartZone WebPartZone3;
    }
}
