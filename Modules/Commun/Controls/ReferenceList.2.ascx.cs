/*
 * Lists reference entries in a paged, filterable and sortable grid, and hands new, edit and delete
 * actions to dialogs and to the business layer. Page_Load adds client scripts and hover effects on
 * every request, binds the grid on first load only, and ends with UpdateStatus, which writes the
 * row and page labels from the grid's current state. The filter, sort, delete and paging handlers
 * change the grid's filter or page index, rebind, and then call UpdateStatus again. Row commands
 * and row selection pass the filter text, the page index or the row keys to the dialogs through
 * session values.
 */
using System;
using System.Data;
using System.Text;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using AnthemExtensions;
using Anthem;
using BLL;

namespace Modules.Commun.Controls
{
    public partial class Modules_Commun_Controls_ReferenceList : System.Web.UI.UserControl
    {
        /// <summary>
        /// Wires client scripts, hover effects and the grid's PageChanged handler on every request,
        /// because attributes and handlers added in code are not kept between postbacks; grid setup
        /// and the first bind run only on the initial load.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddUpdateInProgress();


            AddSabierToControls();

            // The PageChanged handler refreshes the labels after a paging button has moved the
            // page, which happens after Page_Load's UpdateStatus.
            GVReferences.PageChanged += new PageChangedEventHandler(GVReferences_PageChanged);

            if (!Page.IsPostBack)
            {
                InitializationGlobalisation();
                // The keyword "Reference" and a page size of 12 are set once, before the first
                // BindGrid, so they already apply to the first bind.
                GVReferences.Indexing("Reference");
                GVReferences.ItemsPerPage = 12;
                GVReferences.BindGrid();

            }
            UpdateStatus();
        }
   
        #region Properties
        
        /// <summary>
        /// Gives typed access to the request's profile; RowDataBound stores the keyword, both
        /// filter texts and the sort column in it.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)this.Context.ApplicationInstance; }
        }
        #endregion

        #region Functions
        /// <summary>
        /// Each paging button appends a call that hides the progress indicator to its client click,
        /// while the cells of the first grid column get an onclick that shows it.
        /// </summary>
        private void AddUpdateInProgress()
        {
         
            ImgBtnDebut.AddToOnClientClick("AnthemProgress1Hide();");
            ImgBtnSuiv.AddToOnClientClick("AnthemProgress1Hide();");
            ImgBtnPrés.AddToOnClientClick("AnthemProgress1Hide();");
            ImgBtnFin.AddToOnClientClick("AnthemProgress1Hide();"); 
            ImgBtnNextPage.AddToOnClientClick("AnthemProgress1Hide();");
            ImgBtnPrevPage.AddToOnClientClick("AnthemProgress1Hide();");
            

            GVReferences.Columns[0].AddAttributeToRender("onclick", "AnthemProgress1Show();");
        }
        /// <summary>
        /// Gives the six paging buttons the shared hover behaviour from AddSurvol; the export
        /// button is not among them.
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);

        }
        /// <summary>
        /// Runs on first load only. It sets the tooltips, with the page-jump buttons reusing the
        /// next and previous texts, then the headers of grid columns 2 to 4 and the status labels,
        /// and then builds the menu bar.
        /// </summary>
        private void InitializationGlobalisation()
        {
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnDebut;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnSuiv;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnPrés;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnFin;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnSuiv;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrés;

            GVReferences.Columns[2].HeaderText = Resources.Commun.LblCode;
            GVReferences.Columns[3].HeaderText = Resources.Commun.LblLabelFr;
            GVReferences.Columns[4].HeaderText = Resources.Commun.LblLabelEn;

            // UpdateStatus at the end of Page_Load overwrites LblStatus and LblNbrItem on the same
            // request.
            LblStatus.Text = Resources.Commun.LblStatus;
            LblNbrItem.Text = Resources.Commun.LblNbrItem;
            LblSeparator.Text = Resources.Commun.LblSeparator;

            #region MenuBar
            // Menu0 is the top item, with an image and no text. Menu1 is added beneath it as a
            // submenu entry, and its caption goes through EncodeJsString so it arrives as a quoted
            // and escaped script string.
            skmMenuBarItem menuitem = new skmMenuBarItem("Menu0", String.Empty, "ImgBtnMenuprincipal.gif", "", true, skmBeforeArrowBarItemType.Fill, skmBeforeArrowBarItemType.None);
            MReferences.MainMenu.MenuItems.Add(menuitem);
            skmMenuBarItem menuitem1 = new skmMenuBarItem("Menu1", EncodeJsString(Resources.Commun.ImgBtnAdd), "ImgBtnEditNew.gif", "", true, skmBeforeArrowBarItemType.Fill, skmBeforeArrowBarItemType.None);
            MReferences.MainMenu.MenuItems[0].SubMenu.MenuItems.Add(menuitem1);

            #endregion

        }
        /// <summary>
        /// Builds both labels from the grid's counters as they stand. For example, PageIndex 0 of 3
        /// pages gives "Page 0 / 3", and with no selected row a SelectedIndex of -1 over 30 rows
        /// gives "Ligne -1 / 30".
        /// </summary>
        protected  void UpdateStatus()
        {
            LblNbrItem.Text = "Ligne " + GVReferences.SelectedIndex + " / " + GVReferences.TotalRowCount;
            LblStatus.Text = "Page " + GVReferences.PageIndex  + " / " + GVReferences.PageCount;
        }
        #endregion

        #region Events
        #region Buttons
        /// <summary>
        /// Uses the French label box as the grid filter and returns to the first page, since the
        /// previous page index may not exist in the filtered result.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            GVReferences.Filter = TxtFilterLabelFr.Text;
            GVReferences.PageIndex = 0;
            GVReferences.BindGrid();
            UpdateStatus();
         
       }
        #endregion

        #region Menu

        protected string EncodeJsString(string s)
        {
            StringBuilder sb = new StringBuilder();
            sb.Append("\"");
            foreach (char c in s)
            {
                switch (c)
                {
                    case '\"':
                        sb.Append("\\\"");
                        break;
                    case '\\':
                        sb.Append("\\\\");
                        break;
                    case '\b':
                        sb.Append("\\b");
                        break;
                    case '\f':
                        sb.Append("\\f");
                        break;
                    case '\n':
                        sb.Append("\\n");
                        break;
                    case '\r':
                        sb.Append("\\r");
                        break;
                    case '\t':
                        sb.Append("\\t");
                        break;
                    default:
                        int i = (int)c;
                        if (i < 32 || i > 127)
                        {
                            sb.AppendFormat("\\u{0:X04}", i);
                        }
                        else
                        {
                            sb.Append(c);
                        }
                        break;
                }
            }
            sb.Append("\"");

            return sb.ToString();
        }
        #endregion

        #region Grid
        /// <summary>
        /// Runs for each row the grid binds; only header and data rows are handled, and any other
        /// row type is left untouched.
        /// </summary>
        protected void GVReferences_RowDataBound(object sender, GridViewRowEventArgs e)
        {


            switch (e.Row.RowType)
            {
                case DataControlRowType.Header:

                   

                    // Each header bind copies the keyword, both filter boxes and the current sort
                    // column into the profile.
                    Profile.keyWord = "Reference";
                    Profile.filterLabelEn = TxtFilterLabelEn.Text;
                    Profile.filterLabelFr = TxtFilterLabelFr.Text;
                    Profile.ÇolumnSort = GVReferences.SortExpression;
                    e.Row.Attributes.Add("class", "ms-vh-icon");
                    e.Row.Style["cursor"] = "default";

                    // Only cells that hold controls are treated as sort links. The first control
                    // is cast to LinkButton, and an arrow image is added where its text equals the
                    // sort expression, pointing up for ascending and down otherwise.
                    foreach (TableCell tc in e.Row.Cells)
                    {
                        if (tc.HasControls())
                        {
                            LinkButton lb = (LinkButton)tc.Controls[0];
                            if (lb.Text.Equals(GVReferences.SortExpression))
                            {
                                Image sortImage = new Image();
                                if (GVReferences.SortDirection == SortDirection.Ascending)
                                {
                                    sortImage.ImageUrl = "~/images/sort-up.gif";

                                }
                                else
                                {
                                    sortImage.ImageUrl = "~/images/sort-down.gif";

                                }

                                tc.Controls.Add(sortImage);
                            }
                        }
                    }
                    break;
                case DataControlRowType.DataRow:
                    // FindControl results are used directly, so every data row template needs
                    // controls named LblState and LnkDelete.
                    Label lblState = ((Label)e.Row.FindControl("LblState"));
                    lblState.Text = " ";
                   
                    LinkButton lnkRemove = (LinkButton)e.Row.FindControl("LnkDelete");
                    // The delete link asks for confirmation on the client; when confirm returns
                    // false the click's postback is cancelled, so RowDeleting runs only when the
                    // user accepts.
                    lnkRemove.Attributes.Add("onclick", "return confirm('" + Resources.Messages.MsgDelete + "');");
                    
                    break;
            }
        }
        /// <summary>
        /// Reapplies the French filter and restarts at page 0 before rebinding, so a new sort
        /// always begins on the first page.
        /// </summary>
        protected void GVReferences_Sorting(object sender, GridViewSortEventArgs e)
        {
            ////2) Filtring
            GVReferences.Filter = TxtFilterLabelFr.Text;
            GVReferences.PageIndex = 0;
            GVReferences.BindGrid();
         
            UpdateStatus();
      
        }
        protected void GVReferences_RowDeleting(object sender, GridViewDeleteEventArgs e)
        {


            // DataKeys holds the code at index 0 and the keyword at index 1 for each row; together
            // they identify the reference to delete.
            Objects.Commun.Reference objReference = new Objects.Commun.Reference();
            objReference.Code = GVReferences.DataKeys[e.RowIndex].Values[0].ToString();
            objReference.KeyWord = GVReferences.DataKeys[e.RowIndex].Values[1].ToString();

           


            if (BLL.CommunManager.ReferenceDeleteById(objReference))
            {

                ///liste référence de la page
                GVReferences.GetCurrentPage();
               
                // The count is taken before the rebind. If the deleted row was the only one on a
                // page after the first, the page index steps back; for example, 25 rows at 12 per
                // page leave one row on page index 2, and deleting it moves the grid to index 1.
                int cpt = GVReferences.CurrentPage.Count;

                if (cpt == 1 && GVReferences.PageIndex > 0)
                    GVReferences.PageIndex -= 1;

                GVReferences.BindGrid();
                // The selection is cleared and the labels refreshed only when rows remain after
                // the rebind.
                if (GVReferences.Rows.Count > 0)
                {
                    GVReferences.SelectedIndex = -1;
                    UpdateStatus();
                }


                // Deleting a COUNTRY entry writes a script that reloads the parent window and
                // hides the progress indicator.
                if (objReference.KeyWord == "COUNTRY")
                    Response.Write("<body><script language=\"Javascript\" type=\"text/javascript\">window.parent.location=window.parent.location;AnthemProgress1Hide();</script></body>");
            }

        }
        /// <summary>
        /// For new and edit, the filter text and page index are saved in session before a script
        /// opens the matching modal dialog; other command names do nothing here.
        /// </summary>
        protected void GVReferences_RowCommand(object sender, GridViewCommandEventArgs e)
        {
            switch (e.CommandName)
            {
                case "new":
                    Session["keyWord"] = TxtFilterLabelFr.Text;
                    Session["pageIndex"] = GVReferences.PageIndex;
                    Response.Write("<body><script language=\"Javascript\" type=\"text/javascript\">window.showModalDialog('../../Commun/Controls/ReferenceNew.aspx', 'ReferencesNew', 'dialogWidth:420px;dialogHeight:500px;center:yes;status:no;scrolling:no');AnthemProgress1Hide();</script></body>");
                    break;

                case "edit":
                    Session["keyWord"] = TxtFilterLabelFr.Text;
                    Session["pageIndex"] = GVReferences.PageIndex;
                    Response.Write("<body><script language=\"Javascript\" type=\"text/javascript\">window.showModalDialog('../../Commun/Controls/ReferenceEdit.aspx', 'ReferencesEdit', 'dialogWidth:420px;dialogHeight:500px;center:yes;status:no;scrolling:no');AnthemProgress1Hide();</script></body>");
                    break;

                default:

                    break;
            }
        }
        protected void GVReferences_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {

            // A negative index has no row, so session keys are written only for a real row, with
            // the code under KeyCode and the keyword under KeyWord, taken from the same DataKeys
            // positions RowDeleting uses.
            if (e.NewSelectedIndex >= 0)
            {
                Session["KeyCode"] = GVReferences.DataKeys[e.NewSelectedIndex].Values[0];
                Session["KeyWord"] = GVReferences.DataKeys[e.NewSelectedIndex].Values[1];
                UpdateStatus();
            }

        }
        #endregion


        #endregion
        /// <summary>
        /// Hands the export to the grid, passing "Reference" as its name argument.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            this.GVReferences.ExportToExcel("Reference");
        }
        protected void GVReferences_PageChanged(EventArgs e)
        {
            UpdateStatus();
        }
        /// <summary>
        /// The four navigation buttons delegate to the grid's own page moves: first, next, previous
        /// and last.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            GVReferences.PageIndexStart();
        }
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            GVReferences.PageIndexNext();
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            GVReferences.PageIndexPrevious();

        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            GVReferences.PageIndexEnd();
        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // The page number is read from the filter text box; text that is no number leaves
            // the page index as it is.
            double pageSelect;
            // Convert.ToInt32 rounds half to even, so "2.5" sets index 2 and "3.5" sets index 4
            // before the rebind and the step to the next page.
            if (double.TryParse(TxtFilterLabelFr.Text, out pageSelect))
                GVReferences.PageIndex = Convert.ToInt32(pageSelect);

            GVReferences.BindGrid();
            GVReferences.NextPage();

        }
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            double pageSelect;

            // Works like the next-page button, but the number comes from the English filter box
            // and the grid then steps back one page.
            if (double.TryParse(TxtFilterLabelEn.Text, out pageSelect))
                GVReferences.PageIndex = Convert.ToInt32(pageSelect);

            GVReferences.BindGrid();
            GVReferences.PreviousPage();

        }
      
      
    }
}
