/*
 * Edits the French and English labels of one Reference picked from a list kept in session, inside
 * a popup window opened by another page. All state lives in session: the list, page size, page
 * count, selected code, keyword, and the current page and in-page row
 * ("ReferenceCurrentPageIndex", "ReferenceCurrentIndex"), which must already be set because the
 * code casts them to int without checks. Navigation handlers move these two indexes and call
 * FillEdit, which turns them into a list position and copies that item into the text boxes. Save
 * writes the text boxes back onto the same item and passes it to CommunManager. Most handlers then
 * write a script that reloads the opener window.
 */
using System;
using System.Drawing;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using BLL;
using Objects;
using Objects.Commun;
using System.Collections.Generic;



namespace Modules.Commun.Controls
{
    public  partial class Modules_Commun_Controls_ReferenceEdit : System.Web.UI.UserControl
    {
        protected System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected System.Web.UI.WebControls.ImageButton ImgBtnDebut;
        protected System.Web.UI.WebControls.ImageButton ImgBtnDelete;
        protected System.Web.UI.WebControls.ImageButton ImgBtnFin;
        protected System.Web.UI.WebControls.ImageButton ImgBtnNew;
        protected System.Web.UI.WebControls.ImageButton ImgBtnNextPage;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrevPage;
        protected System.Web.UI.WebControls.ImageButton ImgBtnPrés;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected System.Web.UI.WebControls.ImageButton ImgBtnSuiv;
        protected System.Web.UI.WebControls.Label LblDetail;
        protected System.Web.UI.WebControls.Label LblLabelEn;
        protected System.Web.UI.WebControls.Label LblLabelFr;
        protected System.Web.UI.WebControls.TextBox TxtLabelEn;
        protected System.Web.UI.WebControls.TextBox TxtLabelFr;
        #region Variables
        #endregion
        #region Properties
        /// <summary>
        /// Session-backed list being browsed; the getter never returns null, because an empty slot
        /// is filled with a new empty list that is stored and returned, so Count can be read on
        /// first use.
        /// </summary>
        public List<Reference> CurrentViewList 
        {
	        get { if (Session["ReferenceCurrentViewList"]!=null)
		        {
			        return (List<Reference>) Session["ReferenceCurrentViewList"];
		        }
		        else
		        {
                    Session["ReferenceCurrentViewList"] = new List<Reference>();
			        return (List<Reference>) Session["ReferenceCurrentViewList"];
		        }
	        }
	        set {Session["ReferenceCurrentViewList"]=value;}
        }


        /// <summary>
        /// Rows per page, 0 when unset; Page_Load sets it from parameter "03" before it is used to
        /// split the list into pages.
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
        /// Number of pages, 0 when unset; computed only on the first load, from the list count at
        /// that time.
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


        /// <summary>
        /// Code of the shown reference, empty string when unset; FillEdit overwrites it with the
        /// loaded item's code.
        /// </summary>
        public string Code
        {
            get
            {
                if (Session["ReferenceSelectedKey"] != null)
                    return Session["ReferenceSelectedKey"].ToString();
                else
                    return "";
            }
            set
            {
                Session["ReferenceSelectedKey"] = value;
            }
        }
      
        /// <summary>
        /// Keyword of the shown reference, empty string when unset; also overwritten by FillEdit.
        /// </summary>
        public string KeyWord
        {
            get
            {
                if (Session["E_KeyWord"] != null)
                    return Session["E_KeyWord"].ToString();
                else
                    return "";
            }
            set
            {
                Session["E_KeyWord"] = value;
            }
        }


  
        #endregion
        #region Page Events

      
        /// <summary>
        /// Hover effects and the required-field message are applied on every request, while paging
        /// setup and the initial fill run only on the first load.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            AddSabierToControls();

            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = Color.White;

            if (!Page.IsPostBack)
            {
                RowByPage = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                // Ceiling division: with 23 items and 10 rows per page, 23 / 10 gives 2 and the
                // remainder 3 adds one more page, so NumPage is 3.
                NumPage = CurrentViewList.Count / RowByPage;

                if (CurrentViewList.Count % RowByPage != 0)
                {
                    NumPage += 1;
                }

                // Query-string values are stored first, but FillEdit replaces Code and KeyWord
                // with the item's own values whenever the position falls inside the list.
                if (Request.QueryString["KeyWord"] != null)
                    KeyWord = Request.QueryString["KeyWord"].ToString();

                if (Request.QueryString["Code"] != null)
                    Code = Request.QueryString["Code"].ToString();

                FillEdit((int)Session["ReferenceCurrentIndex"]);
                // New and Delete stay disabled after the first load; only a postback that
                // re-enables them elsewhere would make them clickable.
                ImgBtnNew.Enabled = false;
                ImgBtnDelete.Enabled = false;

                TxtLabelFr.Focus();
            }
        }
        #endregion
        #region Fill

        /// <summary>
        /// Applies Commun.AddSurvol to each navigation and action button except Delete.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);

          
        }
        /// <summary>
        /// Takes a row index within the current page, sets labels and tooltips, then loads the item
        /// at the matching absolute list position into the text boxes.
        /// </summary>
        private void FillEdit(int index)
        {


            Reference O = new Reference();
            LblLabelFr.Text = Resources.Commun.LblLabelFr;
            LblLabelEn.Text = Resources.Commun.LblLabelEn;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnDelete.ToolTip = Resources.Commun.MnuDelete;
            ImgBtnNew.ToolTip = Resources.Commun.MnuNew;
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            // Page 0 leaves the index as is; otherwise page 2 with 10 rows per page and row 3
            // gives position 23.
            int pageIndex = (int)Session["ReferenceCurrentPageIndex"];

            if (pageIndex != 0)
                index = index + (pageIndex * RowByPage);


            // When the position is past the end of the list, the text boxes and Code/KeyWord keep
            // their previous values.
            if (CurrentViewList.Count > index)
            {
                O = CurrentViewList[index];
                Code = O.Code;
                KeyWord = O.KeyWord;
                TxtLabelFr.Text = O.LabelFr;
                TxtLabelEn.Text = O.LabelEn;

            }
        }
        #endregion
        #region Events IMGButton

        /// <summary>
        /// Runs only when page validators pass; the item's position comes from Commun.GetIndex with
        /// the same page index, page size and row that FillEdit combines.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (Page.IsValid)
            {
                int index = Objects.Commun.Commun.GetIndex((int)Session["ReferenceCurrentPageIndex"], RowByPage, (int)Session["ReferenceCurrentIndex"]);

                if (CurrentViewList.Count > index)
                {
                    Reference o = new Reference();

                    // The item is taken from the session list and changed in place, so the list
                    // itself holds the new labels after saving.
                    o = CurrentViewList[index];

                    o.LabelFr = TxtLabelFr.Text;
                    o.LabelEn = TxtLabelEn.Text;
                    // Both the created and the modified fields are set to the current time and
                    // user on each save.
                    o.CreatedDate = DateTime.Now;
                    o.ModifiedDate = DateTime.Now;
                    o.ModifiedBy = Page.User.Identity.Name;
                    o.CreatedBy = Page.User.Identity.Name;
                    o.LastUpdate = DateTime.Now;
                    CommunManager.ReferencesUpadte("Update", o);

                    // Reloads the opener page so its view shows the saved labels.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
        }
        /// <summary>
        /// Closes the popup through a script; no session state changes.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        /// <summary>
        /// Builds the path to ReferenceNew.aspx from the site path kept in session.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferenceNew.aspx");
        }
        protected void ImgBtnDelete_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
        }
        /// <summary>
        /// Moves to the next row only while the item is not the last in the list and the row is not
        /// the last on the page; with 10 rows per page it stops at row 9, and Next Page must be
        /// used instead.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            int pageIndex = (int)Session["ReferenceCurrentPageIndex"];
            int index = Objects.Commun.Commun.GetIndex(pageIndex, RowByPage, (int)Session["ReferenceCurrentIndex"]);


            if (index < CurrentViewList.Count - 1 && (int)Session["ReferenceCurrentIndex"] < RowByPage - 1)
            {
                Session["ReferenceCurrentIndex"] = (int)Session["ReferenceCurrentIndex"] + 1;
                FillEdit((int)Session["ReferenceCurrentIndex"]);

                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Stops at row 0 and does not move back to the previous page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["ReferenceCurrentIndex"] > 0)
            {
                Session["ReferenceCurrentIndex"] = (int)Session["ReferenceCurrentIndex"] - 1;
                FillEdit((int)Session["ReferenceCurrentIndex"]);

                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }


        }

        /// <summary>
        /// Goes to the first row of the previous page; nothing happens on page 0.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["ReferenceCurrentPageIndex"] != 0)
            {
                Session["ReferenceCurrentPageIndex"] = (int)Session["ReferenceCurrentPageIndex"] - 1;
                Session["ReferenceCurrentIndex"] = 0;
                FillEdit(0);

                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Goes to the first row of the next page; nothing happens on the last page (NumPage - 1).
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["ReferenceCurrentPageIndex"] != NumPage - 1)
            {
                Session["ReferenceCurrentPageIndex"] = (int)Session["ReferenceCurrentPageIndex"] + 1;
                Session["ReferenceCurrentIndex"] = 0;

                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        /// <summary>
        /// Always returns to the first row of the first page and reloads the opener, even when
        /// already there.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["ReferenceCurrentPageIndex"] = 0;
            Session["ReferenceCurrentIndex"] = 0;

            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Jumps to the first row of the last page, not to the last item; nothing happens when
        /// already on the last page.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["ReferenceCurrentPageIndex"] != NumPage - 1)
            {
                Session["ReferenceCurrentPageIndex"] = NumPage - 1;
                Session["ReferenceCurrentIndex"] = 0;

                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
        #endregion
    }
}
