/*
 * Drives a popup form that creates a new reference list from a typed code and label. Page_Load
 * sets the title, captions and tooltips on the first request only, but resets the status message
 * on every load. A save runs only when the validators pass and when neither the label nor the code
 * already exists under "REFERENCIEL". After an insert, the opener is reloaded and both fields are
 * cleared, so several lists can be added in one session. Cancel only emits a script that closes
 * the window.
 */
using System;
using System.Web.UI.WebControls;
using BLL;
using Objects.Commun;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_ReferentielNewHeader : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PanelEditMenu;
        protected System.Web.UI.WebControls.Label LblTitle;
        protected System.Web.UI.WebControls.Label LblCode;
        protected System.Web.UI.WebControls.TextBox TxtCode;
        protected System.Web.UI.WebControls.RequiredFieldValidator RqfTxtCode;
        protected System.Web.UI.WebControls.Label LblLabel;
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        protected System.Web.UI.WebControls.RequiredFieldValidator RqfTxtLabel;
        protected System.Web.UI.WebControls.Panel PnlTable;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Panel PnlNew;
        #region Properties

        /// <summary>
        /// Page_Load reads the Culture of this profile to choose the title's language.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)this.Context.Profile; } }
        protected ASP.global_asax ApplicationInstance { get { return (ASP.global_asax)this.Context.ApplicationInstance; } }
        /// <summary>
        /// Same session key as ReferencielNew.Code, so both controls overwrite one shared selected
        /// key.
        /// </summary>
        public string Code
        {
            get
            {
                // Reads back as an empty string until a save has stored a key.
                if (Session["ReferencielSelectedKey"] != null)
                    return Session["ReferencielSelectedKey"].ToString();
                else
                    return "";
            }

            set { Session["ReferencielSelectedKey"] = value; }
        }
        #endregion

        #region Events
        /// <summary>
        /// Manage Events
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on postbacks too, unlike the first-request setup below.
            AddSabierToControls();

            if (!Page.IsPostBack)
            {
                InitializationGlobalisation();               
                // The title always comes from the fixed "REFERENCIEL" keyword, whereas
                // ReferencielNew uses the keyword handed over by its opener.
                LblTitle.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", "REFERENCIEL", "TITLE", Profile.Culture);
                // The code field gets focus because the code is the first value typed.
                TxtCode.Focus();
            }
            // Runs on every load, so a duplicate message from a previous save is replaced by the
            // required-field text.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
        }

        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);            
        }
        private void InitializationGlobalisation()
        {
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
           
            LblLabel.Text = Resources.Commun.LblLabel;
            LblCode.Text = Resources.Commun.LblCode;
        }
        #endregion
        #region SaveOperation

        /// <summary>
        /// Save form
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // When a required code or label is missing, the handler does nothing and sets no
            // message.
            if (Page.IsValid)
            {
                Referenciel referenciel = new Referenciel();
                // A new list is rejected when either its label or its user-typed code already
                // exists under "REFERENCIEL".
                if (!BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, "REFERENCIEL") && !BLL.CommunManager.ReferencielsCount("Code", TxtCode.Text, "REFERENCIEL"))
                {
                    // New lists themselves become entries of the "REFERENCIEL" keyword, with the
                    // typed code as their key.
                    referenciel.KeyWord = "REFERENCIEL";
                    // The typed text is used as it stands, with no trimming or case change before
                    // the duplicate check and the insert.
                    referenciel.Code = TxtCode.Text;
                    Code = referenciel.Code;
                    referenciel.Label = TxtLabel.Text;
                    // Each DateTime.Now call reads the clock again, so the stored timestamps can
                    // differ by a few ticks.
                    referenciel.CreatedDate = DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = DateTime.Now;
                    // Unlike ReferencielNew, there is no keyword exception here, so every save
                    // that passes the checks is inserted.
                    BLL.CommunManager.ReferencielsInsert("Insert", referenciel);
                    // Refreshes the opener window to show the new list; the form is then cleared
                    // for another entry.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                    InitializeForm();

                }
                else
                {
                    LblDetail.Visible = true;
                    LblDetail.Text = Resources.Messages.MsgExistData;
                }

            }
        }

        private void InitializeForm()
        {
            TxtLabel.Text = "";
            TxtCode.Text = "";
        }
        /// <summary>
        /// Close the form
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Nothing is saved, and the shared session key keeps whatever value it already had.
            Response.Write("<body><script>window.close();</script></body>");
        }
        #endregion

    }
}
