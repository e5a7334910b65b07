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
    public partial class Modules_Projects_WebUI_Products : System.Web.UI.Page
    {
        #region " Initiliasation "

        ///-------------------------------------------------------------------------------------------------
        /// <summary>   Page load. </summary>
        ///
        /// <param name="sender">   Source of the event. </param>
        /// <param name="e">        Event information. </param>
        ///-------------------------------------------------------------------------------------------------

        protected void Page_Load(object sender, EventArgs e)
        {
           
           // Records on every load, postbacks included, that the session's current workflow step
           // is product treatment. This overwrites any step a page visited earlier stored under
           // the same key, so later pages reading "Numtraitement" see the product step.
           Session["Numtraitement"] = Objects.Commun.Commun.PRODUCTTREAT;

        }


        ///-------------------------------------------------------------------------------------------------
        /// <summary>   Verify rendering in server form. </summary>
        ///
        /// <param name="control">  The control. </param>
        ///-------------------------------------------------------------------------------------------------

        public override void VerifyRenderingInServerForm(Control control)
        {
        }

        #endregion
    }
}
