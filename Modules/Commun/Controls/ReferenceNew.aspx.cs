/*
 * Provides a form for adding one reference entry in a window opened by another window. Page_Load
 * sets hover effects and the detail message; on first load it also localises the labels, takes the
 * keyword from session and focuses the code box. Saving needs valid fields and then asks the
 * business layer whether the code already exists for that keyword and the profile's culture. A new
 * entry is inserted, the opener window is reloaded and the form is cleared, with COUNTRY codes
 * also limited to two characters; Cancel closes the window.
 */
using System;
using System.Resources;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Drawing;

using BLL;

namespace Modules.Commun.Controls
{
    public class Modules_Commun_Controls_ReferenceNew : System.Web.UI.UserControl
    {
        #region Controls
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.Panel PanelEditMenu;
        protected System.Web.UI.WebControls.Label LblKeyWord;
        protected System.Web.UI.WebControls.TextBox TxtKeyWord;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator1;
        protected System.Web.UI.WebControls.Label LblCode;
        protected System.Web.UI.WebControls.TextBox TxtCode;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator2;
        protected System.Web.UI.WebControls.Label LblLabelFr;
        protected System.Web.UI.WebControls.TextBox TxtLabelFr;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator3;
        protected System.Web.UI.WebControls.Label LblLabelEn;
        protected System.Web.UI.WebControls.TextBox TxtLabelEn;
        protected System.Web.UI.WebControls.RequiredFieldValidator RequiredFieldValidator4;
        protected System.Web.UI.WebControls.Panel Panel2;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Panel PnlDetail;
        protected System.Web.UI.WebControls.Panel Panel1;
        #endregion

        #region Properties
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
        #endregion

        #region Events
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!Page.IsPostBack)
            {
                InitializationGlobalisation();

                // The keyword is the one selected in the keyword list of Reference.aspx.
                TxtKeyWord.Text = Convert.ToString(Session["P_ReferenceKeyWord"]);
                TxtCode.Focus();

            }
            // This runs on every request, so an earlier error text is reset here, and only a
            // message written later by ImgBtnSave_Click shows on that postback.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White ;

        }

        #endregion

        #region Functions
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }
        private void InitializationGlobalisation()
        {
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;

            LblKeyWord.Text = Resources.Commun.LblKeyWord;
            LblCode.Text = Resources.Commun.LblCode;
            LblLabelFr.Text = Resources.Commun.LblLabelFr;
            LblLabelEn.Text = Resources.Commun.LblLabelEn;

        }
        #endregion

        #region Events

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {

            // Nothing is saved while any validator on the page fails.
            if (Page.IsValid)
            {


                Objects.Commun.Reference objReference = new Objects.Commun.Reference();



                // A false result means the business layer found no entry for this code, keyword
                // and culture, so the insert may go ahead; otherwise MsgExistData is shown.
                if ((BLL.CommunManager.ReferencesCount("KeyCode", TxtCode.Text, TxtKeyWord.Text, Profile.Culture)) == false)
                {

                    objReference.KeyWord = TxtKeyWord.Text;
                    objReference.Code = TxtCode.Text;
                    objReference.LabelFr = TxtLabelFr.Text;
                    objReference.LabelEn = TxtLabelEn.Text;
                    // The creation, modification and last-update stamps all take the current time,
                    // and both user fields take the signed-in user's name.
                    objReference.CreatedDate = System.DateTime.Now;
                    objReference.CreatedBy = Page.User.Identity.Name;
                    objReference.ModifiedDate = System.DateTime.Now;
                    objReference.ModifiedBy = Page.User.Identity.Name;
                    objReference.LastUpdate = System.DateTime.Now;
                    // Entries with any other keyword are inserted with no length rule.
                    if (objReference.KeyWord != "COUNTRY")
                    {
                        BLL.CommunManager.ReferencesInsert("Insert", objReference);

                        // Reloading the opener refreshes the window behind the form, and the form
                        // is then cleared for another entry.
                        Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");

                        InitializeForm();


                    }
                    else
                    {
                        // A COUNTRY code must be exactly two characters long: "FR" is inserted,
                        // while "FRA" or "F" shows MsgSiteLength instead.
                        if (objReference.Code.Length == 2)
                        {
                            BLL.CommunManager.ReferencesInsert("Insert", objReference);

                            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");

                            InitializeForm();

                        }
                        else
                        {
                            LblDetail.Visible = true;
                            LblDetail.Text = Resources.Messages.MsgSiteLength;
                        }
                    }
                }
                else
                {
                    LblDetail.Visible = true;
                    LblDetail.Text = Resources.Messages.MsgExistData; ;
                }
            }
        }
        /// <summary>
        /// Empties the code and both labels but restores the keyword from the same session value
        /// Page_Load uses, so later entries keep that keyword.
        /// </summary>
        private void InitializeForm()
        {
            TxtCode.Text = "";
            TxtKeyWord.Text = Convert.ToString(Session["P_ReferenceKeyWord"]);
            TxtLabelEn.Text = "";
            TxtLabelFr.Text = "";
        }
        /// <summary>
        /// Closes the window through a written script without saving anything.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }
        #endregion
    }
}
