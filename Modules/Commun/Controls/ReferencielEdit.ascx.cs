/*
 * Lets a user edit the label of one Referenciel entry from a list kept in session, and step
 * through that list by row and by page. The current position is split over two session values:
 * ReferencielCurrentPageIndex and ReferencielCurrentIndex, the row within that page. FillEdit
 * turns the two into a list index using RowByPage. Every navigation handler updates these values,
 * calls FillEdit and writes script that reloads the opener window. Page_Load reads both on the
 * first request, and Save reads them again to find the item to write back.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Objects.Commun;


namespace Modules.Commun.Controls
{
    /// <summary>
    /// Code-behind for the edit control; its fields are filled while the control tree is built,
    /// before Page_Load runs.
    /// </summary>
    public class Modules_Commun_Controls_ReferencielEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Each field is assigned while the control tree is built and must keep its name and type,
        /// because the build code sets it by name.
        /// </summary>
        protected ImageButton ImgBtnDebut;
        protected ImageButton ImgBtnPrevPage;
        protected ImageButton ImgBtnPrés;
        protected ImageButton ImgBtnSuiv;
        protected ImageButton ImgBtnNextPage;
        protected ImageButton ImgBtnFin;
        protected ImageButton ImgBtnDelete;
        protected ImageButton ImgBtnNew;
        protected ImageButton ImgBtnSave;
        protected ImageButton ImgBtnCancel;
        protected Panel PanelEditMenu;
        protected Label LblLabel;
        protected TextBox TxtLabel;
        protected RequiredFieldValidator RequiredFieldValidator3;
        protected Panel Pnl;
        protected Label LblDetail;
        protected Panel PnlDetail;
        protected Panel PnlEdit;

        /// <summary>
        /// viewlist pour le filtre actuel
        /// </summary>
        public List<Referenciel> CurrentViewList
        {
            // Stored in the session so the list survives postbacks and stays shared with any code
            // that reads the same key.
            set
            {
                Session["ReferencielCurrentViewList"] = value;
            }
            get
            {
                // When no list is stored, an empty one is saved and returned, so callers never get
                // null and see Count 0.
                if (Session["ReferencielCurrentViewList"] != null)
                {
                    return (List<Referenciel>)Session["ReferencielCurrentViewList"];
                }
                else
                {
                    Session["ReferencielCurrentViewList"] = new List<Referenciel>();
                    return (List<Referenciel>)Session["ReferencielCurrentViewList"];
                }
            }
        }
        /// <summary>
        /// Nombre d'entrées a afficher par page
        /// </summary>
        public int RowByPage
        {
            // Rows per page, stored per session; Page_Load reloads it from a parameter on each
            // first request.
            set
            {
                Session["E_RowByPage"] = value;
            }
            get
            {
                if (Session["E_RowByPage"] != null)
                {
                    return Convert.ToInt32(Session["E_RowByPage"]);
                }
                else
                {
                    // Zero means unknown; Page_Load skips the page-count arithmetic in that case,
                    // so it never divides by zero.
                    return 0;
                }
            }
        }
        /// <summary>
        /// La page en cours d'affichage
        /// </summary>
        public int NumPage
        {
            // Number of pages in CurrentViewList, worked out in Page_Load and used by the
            // next-page and last-page buttons as the upper limit.
            set
            {
                Session["E_NumPage"] = value;
            }
            get
            {
                if (Session["E_NumPage"] != null)
                {
                    return Convert.ToInt32(Session["E_NumPage"]);
                }
                else
                {
                    return 0;
                }
            }
        }

        /// <summary>
        /// Key of the selected entry; it can come from the query string and is overwritten by
        /// FillEdit and ImgBtnSave_Click with the shown item's Code.
        /// </summary>
        public string Code
        {
            set
            {
                Session["ReferencielSelectedKey"] = value;
            }
            get
            {
                if (Session["ReferencielSelectedKey"] != null)
                {
                    return Session["ReferencielSelectedKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }

        /// <summary>
        /// Filter keyword, taken from the query string on first load and replaced with the shown
        /// item's KeyWord by FillEdit.
        /// </summary>
        public string KeyWord
        {
            set
            {
                Session["E_KeyWord"] = value;
            }
            get
            {
                if (Session["E_KeyWord"] != null)
                {
                    return Session["E_KeyWord"].ToString();
                }
                else
                {
                    return "";
                }
            }
        }


        /// <summary>
        /// On every request it registers AddSurvol on the buttons and resets the message label;
        /// only on the first request does it store the filter, work out the page count and show the
        /// current entry.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            // The label was built red; here it becomes white and shows the required-field message
            // on every request.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;

            // On postbacks the fields keep their posted values, and the click handlers call
            // FillEdit themselves.
            if (!this.Page.IsPostBack)
            {
                //
                // Mise en mémoire du filtre
                //
                if (Request.QueryString["KeyWord"] != null)
                {
                    KeyWord = Request.QueryString["KeyWord"].ToString();
                }
                if (Request.QueryString["Code"] != null)
                {
                    Code = Request.QueryString["Code"].ToString();
                }
                //
                // recherche du nb de page
                //
                RowByPage = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                // Example: 25 entries with RowByPage 10 give 25 / 10 = 2 full pages, and the
                // remainder 5 adds one, so NumPage is 3; with 20 entries it stays 2.
                if (RowByPage != 0)
                {
                    NumPage = (CurrentViewList.Count) / RowByPage;
                }
                // When RowByPage is 0, neither step runs and NumPage keeps the value already in
                // the session.
                if (RowByPage != 0 && CurrentViewList.Count % RowByPage != 0)
                {
                    // il reste quelques enregistrements qui ne rempliront pas une page
                    NumPage += 1;
                }

                // ReferencielCurrentIndex must already be in the session as an int, because
                // unboxing a missing value throws.
                FillEdit((int)Session["ReferencielCurrentIndex"]);
                // Puts the cursor in the label box when the page first opens.
                TxtLabel.Focus();

            }
        }

        /// <summary>
        /// Passes each of nine buttons to Objects.Commun.Commun.AddSurvol on every load;
        /// ImgBtnDelete is not included.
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
        /// Shows the entry at row index of the current page. It resets the caption and every
        /// tooltip from resources, turns the in-page row into a list position, and when that
        /// position exists copies the entry's Code, KeyWord and Label into the session and the text
        /// box.
        /// </summary>
        private void FillEdit(int index)
        {
            //
            // Remplissage des champs par l'entrée pointée par l'index
            //

            Objects.Commun.Referenciel referenciel = new Objects.Commun.Referenciel();
            LblLabel.Text = Resources.Commun.LblLabel;

           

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
            //
            // Calcul de l'index dans le currentviewlist par rapport a l'index sur la grille
            // Rechercher le RowCount de la page
            //
            int iPageIndex = (int)Session["ReferencielCurrentPageIndex"];
            // Example: row 3 on page 2 with RowByPage 10 gives 3 + 2 * 10 = 23; on page 0 the row
            // is already the list position.
            if (iPageIndex != 0)
            {
                index += (iPageIndex * RowByPage);
            }

            // When the position is past the list end, the text box keeps its previous text and
            // Code and KeyWord are not changed.
            if (CurrentViewList.Count > index)
            {
                referenciel = CurrentViewList[index];
                Code = referenciel.Code;
                KeyWord = referenciel.KeyWord;
                TxtLabel.Text = referenciel.Label;
            }

        }

        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // Page.IsValid is false when TxtLabel is empty, so nothing is saved and no script is
            // written.
            if (this.Page.IsValid)
            {
                //
                // retrouver l'element dans la liste et le mettre a jour
                //

                //
                // Recherche de l'index dans la currentviewlist en fonction de celui dans la grille
                //
                int iIndex = Objects.Commun.Commun.GetIndex((int)Session["ReferencielCurrentPageIndex"], RowByPage, (int)Session["ReferencielCurrentIndex"]);
                // The position comes from Objects.Commun.Commun.GetIndex, given the page index,
                // RowByPage and in-page row, and is checked against the list length before use.
                if (CurrentViewList.Count > iIndex)
                {
                    Referenciel referenciel = new Objects.Commun.Referenciel();
                    referenciel = CurrentViewList[iIndex];
                    Code = referenciel.Code;
                    // The entry taken from the list gets the edited label and the current user and
                    // time in its audit fields before it is sent to the update call.
                    referenciel.Label = TxtLabel.Text;
                    referenciel.CreatedDate=DateTime.Now;
                    referenciel.ModifiedDate=DateTime.Now;
                    referenciel.ModifiedBy = this.Page.User.Identity.Name;
                    referenciel.CreatedBy = this.Page.User.Identity.Name;
                    referenciel.LastUpdate = DateTime.Now;
                    // Writes the changed entry through the business layer with the "Update"
                    // action.
                    BLL.CommunManager.ReferencielsUpadte("Update", referenciel);

                    // Reloading the opener window makes its list show the saved label.
                    Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
                }
            }
            
        }

        /// <summary>
        /// Closes the browser window without saving; any typed text is lost.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            //
            // On referme la fiche
            //
            Response.Write("<body><script>window.close();</script></body>");
        }

        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            // The target URL is built from Session["SitePath"], which must be set, because calling
            // ToString on a missing value throws.
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ReferencielNew.aspx");
        }

        protected void ImgBtnDelete_Click(object sender, ImageClickEventArgs e)
        {
        }

        /// <summary>
        /// Moves one row forward, but only when the entry is not the last in the list and is not
        /// the last row of the page. Example: RowByPage 10 and row 9 stop here, so the next-page
        /// button must be used.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (Objects.Commun.Commun.GetIndex((int)Session["ReferencielCurrentPageIndex"], RowByPage, (int)Session["ReferencielCurrentIndex"]) < CurrentViewList.Count - 1 && (int)Session["ReferencielCurrentIndex"] < RowByPage - 1)
            {
                Session["ReferencielCurrentIndex"] = (int)Session["ReferencielCurrentIndex"] + 1;
                FillEdit((int)Session["ReferencielCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }

        }

        /// <summary>
        /// Moves one row back within the page; at row 0 nothing happens, so it never crosses to the
        /// previous page.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ReferencielCurrentIndex"] > 0)
            {
                Session["ReferencielCurrentIndex"] = (int)Session["ReferencielCurrentIndex"] - 1;
                FillEdit((int)Session["ReferencielCurrentIndex"]);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }

        }

        /// <summary>
        /// Goes to the first row of the previous page; on page 0 nothing happens.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ReferencielCurrentPageIndex"] != 0)
            {
                Session["ReferencielCurrentPageIndex"] = (int)Session["ReferencielCurrentPageIndex"] - 1;
                // The in-page row is reset to 0 so it matches the FillEdit(0) call that follows.
                Session["ReferencielCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }

        }

        /// <summary>
        /// Goes to the first row of the next page unless the page index is already NumPage - 1.
        /// Example: with NumPage 3, pages 0 and 1 can move on and page 2 cannot.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ReferencielCurrentPageIndex"] != NumPage - 1)
            {
                Session["ReferencielCurrentPageIndex"] = (int)Session["ReferencielCurrentPageIndex"] + 1;
                Session["ReferencielCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }

        }

        /// <summary>
        /// Always resets to row 0 of page 0, shows that entry and reloads the opener, even when
        /// already there.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["ReferencielCurrentPageIndex"] = 0;
            Session["ReferencielCurrentIndex"] = 0;
            FillEdit(0);
            Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
        }

        /// <summary>
        /// Goes to the first row of the last page, not to the last entry; if the last page is
        /// already shown, nothing happens.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ReferencielCurrentPageIndex"] != NumPage - 1)
            {
                Session["ReferencielCurrentPageIndex"] = NumPage - 1;
                Session["ReferencielCurrentIndex"] = 0;
                FillEdit(0);
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }
    }
}
