/*
 * Edits one parameter setting in a popup, working from a settings list, a page size and a page and
 * row position that all live in session state. On first load, Page_Load derives the page count
 * from the list size and the page size. FillEdit then shows the setting at the session's page and
 * row. The navigation buttons move that position row by row within a page, or page by page, and
 * refill the fields. Saving sends the edited value and comment through CommunManager, and most
 * actions write a script that reloads the opener window.
 */
#region Using directives

using System;
using System.Collections.Generic;
using System.Web.UI;
using System.Web.UI.WebControls;
using Objects.Commun;
using Resources;
using BLL;

#endregion

namespace Modules.Commun.Controls
{
    public class Modules_Commun_Controls_ParameterEdit : System.Web.UI.UserControl
    {
        #region Controls
        protected ImageButton ImgBtnDebut;
        protected ImageButton ImgBtnPrevPage;
        protected ImageButton ImgBtnPrés;
        protected ImageButton ImgBtnSuiv;
        protected ImageButton ImgBtnNextPage;
        protected ImageButton ImgBtnFin;
        protected ImageButton ImgBtnSave;
        protected ImageButton ImgBtnCancel;
        protected Panel PanelEditMenu;
        protected Label LblCode;
        protected TextBox TxtCode;
        protected Label LblValue;
        protected TextBox TxtValue;
        protected Label LblComment;
        protected TextBox TxtComment;
        protected Panel Panel2;
        protected Label LblDetail;
        protected Panel PnlDetail;
        protected Panel Panel1;
        #endregion
        #region Propriétés
        /// <summary>
        /// The list is shared through this session key; when it is missing, an empty list is
        /// stored, so later Count checks see zero rather than null.
        /// </summary>
        public List<Setting> CurrentViewList
        {
            get
            {
                if (Session["ParameterCurrentViewList"] != null)
                    return (List<Setting>)Session["ParameterCurrentViewList"];
                else
                {
                    Session["ParameterCurrentViewList"] = new List<Setting>();
                    return (List<Setting>)Session["ParameterCurrentViewList"];
                }
            }
            set
            {
                Session["ParameterCurrentViewList"] = value;
            }
        }
        /// <summary>
        /// Holds the code of the setting last shown by FillEdit; it is an empty string when nothing
        /// has been stored.
        /// </summary>
        public string Code
        {
            get
            {
                if (Session["ParameterSelectedKey"] != null)
                    return Session["ParameterSelectedKey"].ToString();
                else
                    return "";
            }
            set
            {
                Session["ParameterSelectedKey"] = value;
            }
        }
        /// <summary>
        /// Rows per page, which reads 0 until Page_Load loads it from parameter "03"; Page_Load
        /// divides by it, so that parameter must hold a nonzero integer.
        /// </summary>
        public int RowByPage
        {
            get
            {
                if (Session["E_RowByPage"] != null)
                    return Convert.ToInt32(Session["E_RowByPage"]);
                else
                    return 0;
            }
            set
            {
                Session["E_RowByPage"] = value;
            }
        }
        /// <summary>
        /// Page count, rounded up: with 23 settings and 10 rows per page, 23/10 gives 2, and the
        /// remainder 3 adds one, giving 3.
        /// </summary>
        public int NumPage
        {
            get
            {
                if (Session["E_NumPage"] != null)
                    return Convert.ToInt32(Session["E_NumPage"]);
                else
                    return 0;
            }
            set
            {
                Session["E_NumPage"] = value;
            }
        }
        #endregion
        #region Events

        protected void Page_Load(object sender, EventArgs e)
        {
            // This runs on every request, before the IsPostBack check, so the hover effects and
            // the required-field label are reapplied on postbacks too.
            AddSabierToControls();
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            if (!Page.IsPostBack)
            {
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                NumPage = ((CurrentViewList.Count) / RowByPage);
                if (CurrentViewList.Count % RowByPage != 0)
                {
                    NumPage = NumPage + 1;
                }
                // ParameterCurrentIndex is the row within the current page; it must already be in
                // session as an int, because the cast throws if it is missing.
                this.FillEdit((int)Session["ParameterCurrentIndex"]);
                TxtValue.Focus();
            }
           
        }
        #endregion

        #region Methods

        /// <summary>
        /// Applies Commun.AddSurvol to the save and cancel buttons and to all six navigation
        /// buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            //Button
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            //ImageButtons

            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }
        /// <summary>
        /// Sets every tooltip and label, then shows the setting at the given row of the current
        /// page. The absolute position is the row plus the page index times RowByPage: row 4 on
        /// page 2 with 10 rows per page gives 24. When that position is past the end of
        /// CurrentViewList, the text boxes and Code keep their previous values.
        /// </summary>
        private void FillEdit(int index)
        {
            Setting setting = new Setting();

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;

            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            LblCode.Text = Resources.Commun.LblCode;
            LblValue.Text = Resources.Commun.LblValue;
            LblComment.Text = Resources.Commun.LblComment;

            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            int pageVisible = (int)Session["ParameterCurrentPageIndex"];
            if (pageVisible != 0)
                index = index + (pageVisible * RowByPage);

            if (CurrentViewList.Count > index)
            {
                setting = CurrentViewList[index];

                // Keeps the displayed key in session alongside the text boxes.
                Code = setting.Code;
                TxtCode.Text = setting.Code;
                TxtValue.Text = setting.Value;
                TxtComment.Text = setting.Comment;
            }
        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Nothing is saved unless the page validators pass.
            if (Page.IsValid)
            {
                // Commun.GetIndex derives the absolute position from the same three inputs that
                // FillEdit combines: page index, page size and row.
                int index = Objects.Commun.Commun.GetIndex((int)Session["ParameterCurrentPageIndex"], RowByPage, (int)Session["ParameterCurrentIndex"]);

                if (CurrentViewList.Count > index)
                {
                    Setting setting = new Setting();

                    setting = CurrentViewList[index];

                    setting.Value = TxtValue.Text;
                    setting.Comment = TxtComment.Text;
                    setting.ModifiedDate = System.DateTime.Now;
                    setting.ModifiedBy = Page.User.Identity.Name;
                    setting.LastUpdate = System.DateTime.Now;
                    // Sends the "Update" action to CommunManager; only Value, Comment and the
                    // modification fields come from this form, and the code stays as loaded.
                    CommunManager.ParametersUpadte("Update", setting);

                    // Reloads the opener page so its list shows the saved value.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
        }
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Writes two scripts into the response: one closes the popup, the other reloads the
            // opener.
            Response.Write("<body><script>window.close();</script></body>");
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }
        
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves forward only while the absolute position is not the last setting and the row
            // is not the last on the page, so this button never crosses into the next page.
            if ((Objects.Commun.Commun.GetIndex((int)Session["ParameterCurrentPageIndex"], RowByPage, (int)Session["ParameterCurrentIndex"]) < (CurrentViewList.Count - 1)) && ((int)Session["ParameterCurrentIndex"] < (RowByPage - 1)))
            {
                Session["ParameterCurrentIndex"] = ((int)Session["ParameterCurrentIndex"]) + 1;
                FillEdit((int)Session["ParameterCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Stops at the first row of the page; this button never steps back into the previous
            // page.
            if ((int)Session["ParameterCurrentIndex"] > 0)
            {
                Session["ParameterCurrentIndex"] = ((int)Session["ParameterCurrentIndex"]) - 1;
                FillEdit((int)Session["ParameterCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Page 0 is the first page; any page change also resets the row to 0.
            if ((int)Session["ParameterCurrentPageIndex"] != 0)
            {
                Session["ParameterCurrentPageIndex"] = ((int)Session["ParameterCurrentPageIndex"]) - 1;
                Session["ParameterCurrentIndex"] = 0;
                FillEdit(0);

                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // NumPage - 1 is the last page index; with 3 pages, this button acts only from pages 0
            // and 1.
            if ((int)Session["ParameterCurrentPageIndex"] != (NumPage - 1))
            {
                Session["ParameterCurrentPageIndex"] = ((int)Session["ParameterCurrentPageIndex"]) + 1;
                Session["ParameterCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Moves to the first row of the first page unconditionally, even when already there.
            Session["ParameterCurrentPageIndex"] = 0;
            Session["ParameterCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the first row of the last page, and does nothing when already on it.
            if ((int)Session["ParameterCurrentPageIndex"] != (NumPage - 1))
            {
                Session["ParameterCurrentPageIndex"] = NumPage - 1;
                Session["ParameterCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        #endregion

        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
    }
}
