/*
 * Confirmation dialog that shows the session Message's description. On validation it runs the
 * delegate carried by that Message, reloads the opener window and closes itself. Cancel only
 * closes the window. Page_Load and the validate handler both read the same Session["Message"]
 * object, so it must stay in session from page load until the click callback.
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
    public partial class Modules_Messages_Controls_MessageConfirmation : System.Web.UI.UserControl
    {
        protected Anthem.Label LblMessage;
        protected Anthem.ImageButton ImgBtnValidate;
        protected Anthem.ImageButton ImgBtnCancel;
        protected void Page_Load(object sender, EventArgs e)
        {

            LblMessage.Text = ((Objects.Messages.Message)Session["Message"]).Description;
            ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
            // The cancel button is disabled on the client before the validate callback is sent, so
            // the user cannot cancel while the action runs.
            ImgBtnValidate.PreCallBackFunction = "document.getElementById('" + ImgBtnCancel.ClientID + "').disabled=true";
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
        }
        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // FunctionType picks which delegate is called and with which arguments. For
            // FUNCTIONPARAMINT, Param goes through Convert.ToInt32, so a Param that cannot be
            // converted throws. An unmatched type runs nothing but still refreshes and closes.
            if (((Objects.Messages.Message)Session["Message"]).FunctionType == "FUNCTION")
                ((Objects.Messages.Message)Session["Message"]).Function();
            else if (((Objects.Messages.Message)Session["Message"]).FunctionType == "FUNCTIONPARAM")
                ((Objects.Messages.Message)Session["Message"]).FunctionParam(((Objects.Messages.Message)Session["Message"]).Param);
            else if (((Objects.Messages.Message)Session["Message"]).FunctionType == "FUNCTIONPARAMINT")
                ((Objects.Messages.Message)Session["Message"]).FunctionParamInt(Convert.ToInt32(((Objects.Messages.Message)Session["Message"]).Param));
            else if (((Objects.Messages.Message)Session["Message"]).FunctionType == "FUNCTIONDOUBLEPARAM")
                ((Objects.Messages.Message)Session["Message"]).FunctionDoubleParam(((Objects.Messages.Message)Session["Message"]).Param1, ((Objects.Messages.Message)Session["Message"]).Param2);

            LblMessage.UpdateAfterCallBack = true;
            // Reassigning the opener's location reloads the parent page so it shows the action's
            // result before this window closes.
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
        }
    }
}
