/*
 * Code-behind that, on each load, stores the classification treatment code in session under
 * "Numtraitement", replacing whatever treatment code an earlier page left there.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.SessionState;
using Objects.Commun;

namespace Modules.Projects.WebUI
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_WebUI_Classifications : System.Web.UI.Page,IRequiresSessionState
    {
        protected void Page_Load(object sender, EventArgs e)
        {
            Session["Numtraitement"] = Commun.CLASSIFICATIONTREAT;
        }

        /// <summary>
        /// Empty override turns off ASP.NET's check that controls render inside a server form.
        /// </summary>
        public override void VerifyRenderingInServerForm(System.Web.UI.Control control)
        {
        }
   }
}
