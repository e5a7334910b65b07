/*
 * Hosts web-part zones holding a workplace list control and a detail control, linked by a static
 * connection. Each load records the workplace treatment number in session.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

namespace Modules.Projects.WebUI
{
    public partial class Modules_Projects_WebUI_WorkPlaces : System.Web.UI.Page
    {
        /// <summary>
        /// ASP.NET binds these protected fields to the markup controls with matching IDs.
        /// </summary>
        protected WebPartConnection ConnexionStatic1;
        protected WebPartManager WebPartManager1;
        protected WebPartZone WebPartZone1;
        protected WebPartZone WebPartZone2;
        protected Modules.Projects.Controls.Modules_Projects_Controls_WorkPlaceList WorkPlaceList1;
        protected Modules.Projects.Controls.Modules_Projects_Controls_WorkPlaceDetail WorkPlaceDetail1;

        #region Evènement Page_Load

        protected void Page_Load(object sender, EventArgs e)
        {
            // This overwrites the session value on every load, including postbacks.
            Session["Numtraitement"] = Objects.Commun.Commun.WORKPLACETREAT;

        }

        #endregion

        #region Evenement pour les contrôles de recherches et les formulaires.

        /// <summary>
        /// This empty override suppresses the base check that throws when a server control renders
        /// outside a server-side form.
        /// </summary>
        public override void VerifyRenderingInServerForm(Control control)
        {

        }
        #endregion
    }
}
