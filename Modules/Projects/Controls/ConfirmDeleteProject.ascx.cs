/*
 * Confirmation popup for deleting a project. On first load it copies the project label from the
 * query string into session and fills the message, password label and tooltips. Validate checks
 * the typed password against a stored parameter; on a match it may run the callback held in the
 * session's Message, reloads the opener window and closes the popup. Cancel only closes it.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;
using Objects.Messages;

namespace Modules.Projects.Controls
{
    public class Modules_Projects_Controls_ConfirmDeleteProject : System.Web.UI.UserControl
    {
        protected Anthem.Label LblMsg;
        protected System.Web.UI.WebControls.Label LblPwd;
        protected Anthem.TextBox TxtPwd;
        protected Anthem.ImageButton ImgBtnValidate;
        protected Anthem.ImageButton ImgBtnCancel;

        /// <summary>
        /// Kept in session so that callbacks without the query string still see the label; returns
        /// an empty string when unset.
        /// </summary>
        public string ProjectLabel
        {
            get
            {
                if (Session["Confirm_ProjectLabel"] != null) return (Session["Confirm_ProjectLabel"].ToString());
                return ("");
            }
            set { Session["Confirm_ProjectLabel"] = value; }
        }
        #region Page_Load

        protected void Page_Load(object sender, EventArgs e)
        {
            #region Code

            #region Control protection

            Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);

            #endregion
            #region On init page

            if (!this.IsPostBack)
            {
                if (Request.QueryString["ProjectLabel"] != null)
                {
                    // The message then replaces its "#1" placeholder with this label,
                    // HTML-encoded.
                    ProjectLabel = Request.QueryString["ProjectLabel"].ToString();
                }
                // Define labels
                LblMsg.Text = Resources.Messages.MsgDeleteAllinformationProject.Replace("#1", HttpUtility.HtmlEncode(ProjectLabel));
                LblPwd.Text = Resources.Users.User_LblPassword;
                ImgBtnValidate.ToolTip = Resources.Commun.ImgBtnValidate;
                ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
                Objects.Commun.Commun.AddSurvol(ImgBtnValidate);
                Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            }
            // Disable Cancel button on call
            ImgBtnValidate.PreCallBackFunction = "document.getElementById('" + ImgBtnCancel.ClientID + "').disabled=true";
            #endregion
            #endregion
        }
        #endregion
        #region Event

        protected void ImgBtnValidate_Click(object sender, ImageClickEventArgs e)
        {
            // The password is compared with parameter "Code"/"08"; a mismatch ends the call
            // silently, leaving the popup open.
            if (BLL.CommunManager.ParametersGet("Code", "08").Value == TxtPwd.Text)
            {
                // Expects Session["Message"] to hold a Message. Only type "FUNCTION" runs the
                // delegate; any other type still reloads and closes.
                if (((Message)Session["Message"]).FunctionType == "FUNCTION")
                {
                    ((Message)Session["Message"]).Function.Invoke();
                }
                // Assigning the opener's location to itself reloads the parent page.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
            }
        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            #region Code

            // Closes without invoking anything or clearing session state.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));

            #endregion
        }

        #endregion
    }
}
