/*
 * Declares a web user control's handlers for page load, image-button clicks and drop-down
 * selection changes, using the ASP.NET event signatures (EventArgs for page and list events,
 * ImageClickEventArgs for image buttons). Every handler shown has an empty body, so none of them
 * reads or changes shared state, and no call order is needed between them.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Microsoft.Security.Application;
using SKM.V3.BusinessObjects;
using SKM.V3.Methods;
using Tordenix.Common.Log;
using SKM.V3.BusinessObjects.Support;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ProjectNew : System.Web.UI.UserControl
    {
        /// <summary>
        /// ASP.NET calls this on every load of the control, postbacks included, and the empty body
        /// leaves the controls unchanged.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
        }
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
        }
        /// <summary>
        /// ASP.NET raises this during a postback when the list's selected item differs from the one
        /// in the previous request.
        /// </summary>
        protected void DrpProductCode_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
        }
        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
        }
        protected void ImgBtnUpload_Click(object sender, ImageClickEventArgs e)
        {
        }

        protected void DrpProprtioningUnit_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        protected void DrpFormatProduct_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        protected void DrpProportioningType_SelectedIndexChanged(object sender, EventArgs e)
        {
        }
    }
}
