using System;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

using Anthem;
using Elvibex;
using DbClass.Lordarel;
using skmMenu;

namespace Modules.Commun.Controls
{
    public partial class Modules_Parameters_Controls_TreatmentDetail : UserControl
    {


        #region Delegates
        public delegate void CancelFromDetailEventHandler(System.EventArgs e);
        #endregion Delegates


        public event CancelFromDetailEventHandler CancelFromDetail;


        #region Connector
        /// <summary>
        /// Kept in a hidden field so it persists across postbacks; LoadDetail passes it to
        /// CallMethod to choose where the query runs.
        /// </summary>
        public string Connector
        {
            get { return hidConnector.Value; }
            set
            {
                hidConnector.Value = value;
            }
        }

        #endregion//Connector
        #region TreatmentId
        /// <summary>
        /// Kept as text and appended unchanged to the query parameters; for example, "42" gives
        /// "PKTreatmentId|System.Int32|42".
        /// </summary>
        public string TreatmentId
        {
            get { return hidTreatmentId.Value; }
            set
            {
                hidTreatmentId.Value = value;
            }
        }

        #endregion



        #region Page_Load

        protected void Page_Load(object sender, EventArgs e)
        {
            try
            {
                // Registers, only once per page under the key "open_win", a submit statement that
                // opens an empty window named after newWin's ID.
                if ((newWin.ID != null) && (!Page.ClientScript.IsOnSubmitStatementRegistered(GetType(), "open_win")))
                {
                    Page.ClientScript.RegisterOnSubmitStatement(GetType(),
                            "open_win",
                            "window.open('', '" + newWin.ID + "')");
                }
                WebControl f = (WebControl)Page.Master.FindControl("frmMain");
                // Passes the master form's id and the validate button's id to
                // RegisterDefaultButton; the key check stops a second registration.
                if (!Page.ClientScript.IsStartupScriptRegistered(Page.GetType(), "DefaultButtonStartupScript"))
                {
                    Page.ClientScript.RegisterStartupScript(Page.GetType(), "DefaultButtonStartupScript", "RegisterDefaultButton('" + f.UniqueID + "', '" + imgBtnValidate.UniqueID + "');", true);
                }


                // Data loads only on the first request; postbacks rely on the list's view state.
                if (!IsPostBack)
                {
                    LoadTreatment();
                    LoadDetail();
                }
                // Attached on every request, postbacks included, because event subscriptions are
                // not kept between requests.
                oMessageBoxError.OKClicked += new Elvibex.MessageBox.EventHandler(OKClicked);
            }
            catch (System.Exception ex)
            {
                // handle error here
                ExceptionManager.ManageException(ex, Response);
            }
        }
        #endregion//Page_Load

        #region method
        #region LoadGraphqical setting
        private void LoadTreatment()
        {
            // Graphical setting
            LblTitle.Text = Modules.Commun.Class.ResourcesManager.GetString("Treatment_Detail") ;
            LblImgMnuImage.Text = Modules.Commun.Class.ResourcesManager.GetString("Treatment_log");
            MnuDetail.CloseImage = Page.ResolveClientUrl("~/Images/close_off.gif");
            MnuDetail.CloseImageHover = Page.ResolveClientUrl("~/Images/close_overzzz.gif");
            MnuDetail.CloseImageDown = Page.ResolveClientUrl("~/Images/close_overzzz.gif");
            LblDetail.Text = Modules.Commun.Class.ResourcesManager.GetString("Treatment_Details");
            LblImgMnuImage.Text = Modules.Commun.Class.ResourcesManager.GetString("Treatment_log");
        }
        #endregion
        #region LoadDetail
        private void LoadDetail()
        {



            // Each parameter is written as name|type|value, and the parameters are joined by ';',
            // which the Split call turns back into an array.
            string Params = "PKTreatmentId|System.Int32|" + TreatmentId;
            Params = Params + ";LineId|System.Int32|1";
            Params = Params + ";LanguageId|System.Int16|" + ((WebSite.Base)Page).LanguageId;

            DataSet ds;
            ds = ((WebSite.Base)Page).CallMethod(Connector, Modules.Commun.Class.ResourcesManager.ToStringQuery("GetTreatmentById"), Params.Split(';'));
            // A result with fewer than two tables has no detail table, so the list is cleared and
            // the error box is shown.
            if (ds.Tables.Count < 2)
            {
                oMessageBoxError.Show(Modules.Commun.Class.ResourcesManager.GetString("message_Error"));
                lstData.DataSource = null;
                lstData.DataBind();
            }
            else
            {
                // Index 1 is the second table, which holds the detail rows.
                lstData.DataSource = ds.Tables[1];
                lstData.DataBind();
            }

        }

        #endregion
        #endregion

        #region event


        #region OKClicked
        public void OKClicked(object sender, System.EventArgs e)
        {
            // The host is notified only when the sender's text is empty; any other sender does
            // nothing here.
            if (sender.ToString() == "")
            {
                if (CancelFromDetail != null)
                {
                    CancelFromDetail(new EventArgs());

                }
            }


        }
        #endregion

        #region MnuDetail_MenuItemClick
        protected void MnuDetail_MenuItemClick(object sender, MenuItemClickedEventArgs e)
        {
            // Hides the panel before notifying; the null check covers the case where no host has
            // subscribed.
            PnlDetail.Visible = false;
            if (CancelFromDetail != null)
            {
                CancelFromDetail(new EventArgs());

            }
        }

        #endregion
        #endregion
    }
}
