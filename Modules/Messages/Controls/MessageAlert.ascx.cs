/*
 * Shows alert text taken from the Message object in session state, and closes the browser window
 * when the OK image button is clicked.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;

namespace Modules.Messages.Controls
{
    public partial class Modules_Messages_Controls_MessageAlert : System.Web.UI.UserControl
    {
        protected Anthem.Label LblMessage;
        protected Anthem.ImageButton ImgBtnValidate;
        protected void Page_Load(object sender, EventArgs e)
        {
            // An exception is thrown if Session["Message"] is missing or is not a Message, so it
            // must be set before this control loads.
            LblMessage.Text = ((Objects.Messages.Message)Session["Message"]).Description;
            ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnOk;
            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
        }
        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // The script is queued by Anthem and runs in the browser after the callback returns.
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }
    }
}
