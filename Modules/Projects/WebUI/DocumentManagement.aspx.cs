/*
 * Document management page whose code-behind only records the document management processing code
 * in session on each load, leaving the work to the web part controls declared in its fields.
 */
namespace Modules.Projects.WebUI
{
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using Objects.Commun;

    /// <summary>
    /// classe de gestion des documents
    /// </summary>
    public partial class Modules_Projects_WebUI_DocumentManagement : Page, IRequiresSessionState
    {
        protected WebPartConnection ConnexionStatic1;
        protected WebPartConnection WebPartConnection1;
        protected WebPartManager WebPartManager1;
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_ProjectCodeList ProjectCodeList1;
        protected WebPartZone WebPartZone1;
        protected global::Modules.Projects.Controls.Modules_Documents_Controls_DocumentList DocumentList1;
        protected WebPartZone WebPartZone2;
        protected global::Modules.Projects.Controls.Modules_Projects_Controls_DocumentDetail DocumentDetail1;
        protected WebPartZone WebPartZone3;

        protected void Page_Load(object sender, EventArgs e)
        {
            // This runs on every request, postbacks included, so later code reading
            // Session["Numtraitement"] sees this page's code.
            Session["Numtraitement"] = Commun.MANGEMENTDOCTRAIT;
        }

        /// <summary>
        /// The verify rendering in server form.
        /// </summary>
        /// <param name="control">
        /// The control.
        /// </param>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }

        protected ProfileCommon Profile
        {
            // This is a typed view of the request's profile; the cast throws if the profile is not
            // a ProfileCommon.
            get { return (ProfileCommon)this.Context.Profile; }
        }

        protected global::ASP.global_asax ApplicationInstance
        {
            get { return (global::ASP.global_asax)this.Context.ApplicationInstance; }
        }
    }
}
