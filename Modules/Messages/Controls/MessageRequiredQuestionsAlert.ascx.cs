/*
 * Alert popup that shows the session Message's description, with an OK button that closes the
 * window. Its panels can be resized in pixels from Width and Height query-string values.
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
    public partial class Modules_Messages_Controls_MessageRequiredQuestionsAlert : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.Panel PnlConfirmation;
        protected System.Web.UI.WebControls.Panel PnlLogMsg;
        protected Anthem.Label LblMessage;
        protected Anthem.ImageButton ImgBtnValidate;
        protected void Page_Load(object sender, EventArgs e)
        {
            LblMessage.Text = ((Objects.Messages.Message)Session["Message"]).Description;
            ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnOk;
            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
            // Resizing happens only when both parameters are present and non-empty. For example,
            // ?Width=400&Height=300 sets PnlConfirmation to 400x300 px and PnlLogMsg to 400 px
            // wide. Non-numeric values make Convert.ToInt32 throw.
            if (Request.QueryString["Width"] != null && Request.QueryString["Height"] != null)
            {
                if (Request.QueryString["Width"] != "" && Request.QueryString["Height"] != "")
                {
                    int Width = Convert.ToInt32(Request.QueryString["Width"]);
                    int Height = Convert.ToInt32(Request.QueryString["Height"]);
                    PnlConfirmation.Width = System.Web.UI.WebControls.Unit.Pixel(Width);
                    PnlConfirmation.Height = System.Web.UI.WebControls.Unit.Pixel(Height);
                    PnlLogMsg.Width = System.Web.UI.WebControls.Unit.Pixel(Width);
                   
                }
            }
          
        }

        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // Only closes the window; no server-side action runs on OK.
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }
    }
}
