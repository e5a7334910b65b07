using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;
namespace Modules.Projects.WebUI
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_WebUI_QuestionsLaibrary : System.Web.UI.Page
    {
        #region Methods

        /// <summary>
        /// Events the processing load.
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Records in the session which processing step is active; any later reader of this key
            // in the same session sees the question library step until another page overwrites it.
            Session[Commun.NUMTRAITEMENT] = Commun.QUESTIONLIBRARYTREAT;
        }
        /// <summary>
        /// Verifies the rendering in server form.
        /// </summary>
        /// <param name="control">The control.</param>
        public override void VerifyRenderingInServerForm(Control control)
        {
        }
        #endregion
    }
}
