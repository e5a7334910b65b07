/*
 * Handles postback events from a user control's save and cancel image buttons and drop-down lists,
 * grouped into a new product section and a new referenciel section; every handler body is empty,
 * so raising these events runs no code here.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ProductNew : System.Web.UI.UserControl
    {
        #region New Product
        /// <summary>
        /// ImageClickEventArgs carries the clicked point on the image, which this body does not
        /// read.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
        }

        protected void DrpChimical_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        protected void DrpLaboratory_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        protected void DrpTherapeuticClass1_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        protected void DrpTherapeuticClass2_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        #endregion

        #region New Referenciel
        /// <summary>
        /// Same signature as the product save and cancel handlers, matching an ImageButton Click
        /// event.
        /// </summary>
        protected void ImgBtnReferencielSave_Click(object sender, ImageClickEventArgs e)
        {
        }

        protected void ImgBtnReferencielCancel_Click(object sender, ImageClickEventArgs e)
        {
        }
        #endregion
    }
}
