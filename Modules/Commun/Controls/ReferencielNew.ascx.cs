/*
 * Form in a separate browser window that creates a new reference entry under a keyword taken from
 * the session, titled from that keyword's TITLE label. On save, a label that already exists for
 * the keyword is rejected with a message. Otherwise a code is taken from the REFERENCIEL counter
 * and stored in session, and the entry is inserted, with treatment authorisations added when the
 * keyword is PROFILE. The opener page is then reloaded and the text box cleared for another entry.
 * Cancel closes the window by script.
 */
using System;
using System.Web.UI.WebControls;
using BLL;
using Objects.Commun;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_ReferencielNew : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Label LblLabel;
        protected System.Web.UI.WebControls.Label LblTitle;
        protected System.Web.UI.WebControls.TextBox TxtLabel;
        #region Properties

        protected ProfileCommon Profile { get { return (ProfileCommon)this.Context.Profile; } }
        protected ASP.global_asax ApplicationInstance { get { return (ASP.global_asax)this.Context.ApplicationInstance; } }
        public string KeyWord
        {
            get
            {
                // Kept in session under "N_KeyWord" so the keyword persists across postbacks of
                // this window.
                if (Session["N_KeyWord"] != null)
                    return Session["N_KeyWord"].ToString();
                else
                    return "";
            }

            set { Session["N_KeyWord"] = value; }
        }

        public string Code
        {
            get
            {
                // Stored under "ReferencielSelectedKey"; saving writes the newly allocated code
                // here.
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
            // Runs on every request, postbacks included, so the hover effect is attached every
            // time.
            AddSabierToControls();

            if (!Page.IsPostBack)
            {
                InitializationGlobalisation();
                //set the key word from the session set before the openNewWindow
                KeyWord = Session["P_KeyWord"].ToString();
                LblTitle.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", KeyWord, "TITLE", Profile.Culture);

                TxtLabel.Focus();
            }
            // This runs before click handlers, so the duplicate-label message set in
            // ImgBtnSave_Click later in the same request replaces this text.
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
        }
        #endregion




        /// <summary>
        /// Save form
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                Referenciel referenciel = new Referenciel();
                // A true result means the label already exists for this keyword, which leads to
                // the error branch.
                if (!BLL.CommunManager.ReferencielsCount("Label", TxtLabel.Text, KeyWord))
                {
                    referenciel.KeyWord = KeyWord ;
                    // The counter is used before the SITE check, so a number is taken even when
                    // nothing is inserted.
                    referenciel.Code = BLL.CommunManager.CountersAllocNum("REFERENCIEL").ToString();
                    // Publishes the new code through the session for other controls to pick up.
                    Code = referenciel.Code;
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate = DateTime.Now;
                    referenciel.CreatedBy = Page.User.Identity.Name;
                    referenciel.ModifiedDate = DateTime.Now;
                    referenciel.ModifiedBy = Page.User.Identity.Name;
                    referenciel.LastUpdate = DateTime.Now;
                    // For the SITE keyword nothing is inserted and no message is shown; the form
                    // is simply left as it is.
                    if (referenciel.KeyWord != "SITE")
                    {
                        BLL.CommunManager.ReferencielsInsert("Insert", referenciel);
                        // New PROFILE entries also get treatment authorisations created for their
                        // code.
                        if (KeyWord == "PROFILE")
                            Objects.Commun.Commun.InsertTreatmentAuthorisations(referenciel.Code);

                        // Reloads the opener page so it shows the new entry, while this window
                        // stays open with an empty label box.
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                        InitializeForm();
                    }
                   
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
        }


        /// <summary>
        /// Close the form
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Closes the window by script without saving.
            Response.Write("<body><script>window.close();</script></body>");
        }
    }
}
