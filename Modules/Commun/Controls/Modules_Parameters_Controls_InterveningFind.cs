/*
 * Searches practitioner records, shows them in a paged grid with a checkbox per row, and sends the
 * user back to a calling page with the chosen one. Search texts, return path, selected key, row
 * and page indexes, sort direction and expression, and panel layout all live in session. The
 * result list and the check-all flag live in PrivetecSession. SearchRequest builds a SQL query
 * that FindIntervening turns into that list, and FillGridView binds it and reapplies the stored
 * row and page through InitializeSession. Checkbox states are copied back into the list before
 * sorting or removing rows, and InitializeData records the current element and redirects to
 * ReturnPath.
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
    public partial class Modules_Parameters_Controls_InterveningFind : System.Web.UI.UserControl
    {
        #region Attribut
        #region Page
        /// <summary>
        /// Supplies the culture passed to every data call and the theme used to style grid rows.
        /// </summary>
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)this.Context.Profile; }
        }
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        #endregion
        #region Controls
        /// <summary>
        /// Fields bound to the markup controls by ID; the Anthem controls and the GridView are
        /// refreshed on callbacks when their UpdateAfterCallBack is set.
        /// </summary>
        protected ImageButton ImgBtnSaveSearch;
        protected ImageButton ImgBtnCancelSearch;
        protected ImageButton ImgBtnNew;
        protected ImageButton ImgBtnSearch;
        protected ImageButton ImgBtnCancel;
        protected ImageButton ImgBtnCollapse;
        protected ImageButton ImgBtnShow;
        protected Panel PnlSearchMenu;
        protected Label LblFindName;
        protected TextBox TxtFindName;
        protected Label LblFindFunction;
        protected DropDownList DrpFunction;
        protected Label LblFindFirstName;
        protected TextBox TxtFindFirstName;
        protected Label LblFindSpeciality;
        protected DropDownList DrpSpeciality;
        protected Panel PnlTest;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Panel PnllProductMenu;
        protected TextBox TxtFilterName;
        protected TextBox TxtFilterFirstName;
        protected TextBox TxtFilterComment;
        protected Panel PnllFindProductFilter;
        protected CheckBox chkSelectAll;
        protected LinkButton LblName;
        protected LinkButton LblFirstName;
        protected LinkButton LblComment;
        protected Panel Panel2;
        protected AnthemExtensions.GridView GVResults;
        protected System.Web.UI.HtmlControls.HtmlGenericControl div1;
        protected Panel PnlGrid;
        protected Panel PnlBody;
        protected ImageButton ImgBtnAccepted;
        protected ImageButton ImgBtnNotAccepted;
        protected Panel PnlFooterSearchMenu;
        protected Panel PnlSeach;

        #endregion
        #region Session
        /// <summary>
        /// The search texts are kept in session so PositionnerData can put them back on a later
        /// first load; an unset entry reads as empty.
        /// </summary>
        public string Name
        {
            get
            {
                if (Session["F_Name"] != null)
                    return Session["F_Name"].ToString();
                else
                    return "";
            }
            set { Session["F_Name"] = value; }
        }
        public string FirstName
        {
            get
            {
                if (Session["F_FirstName"] != null)
                    return Session["F_FirstName"].ToString();
                else
                    return "";
            }
            set { Session["F_FirstName"] = value; }
        }
        /// <summary>
        /// Empty when unset; InitializeData redirects only when this is non-empty.
        /// </summary>
        public string ReturnPath
        {
            get
            {
                if (Session["F_ReturnPath"] != null)
                    return Session["F_ReturnPath"].ToString();
                else
                    return "";
            }
            set { Session["F_ReturnPath"] = value; }
        }

        /// <summary>
        /// Key of the selected row, written by InitializeSession mode 0 and passed to
        /// FindIntervening.SetCurrentElement when the user confirms.
        /// </summary>
        public string InterveningKey
        {
            get
            {
                if (Session["F_InterveningKey"] != null)
                    return Session["F_InterveningKey"].ToString();
                else
                    return "";
            }
            set { Session["F_InterveningKey"] = value; }
        }






        #endregion

        #endregion
        #region Events

        #region Page_Load

        /// <summary>
        /// Page_Load
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, so the hover behaviour is attached to the
            // buttons each time.
            AddSabierToControls();
            if (!IsPostBack)
            {
                FillDrpFunction();
                FillDrpSpeciality();
                // Page size comes from the parameter with code "03"; Convert.ToInt32 throws if its
                // value is not a number.
                GVResults.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);

                if (Request.QueryString["ReturnPath"] != null)
                {
                    string returnPath = Request.QueryString["ReturnPath"].ToString();
                    // A path that fails IsLocalPath is stored as empty, which turns off the
                    // redirect in InitializeData.
                    ReturnPath = IsLocalPath(returnPath) ? returnPath : "";
                    // On a first load the grid has no rows yet, so no checkbox state is copied;
                    // the call still runs FillAcceptedData and binds the list.
                    SaveAcceptedData("ACCEPTER");
                }
                // Puts the saved filter texts back into the three filter boxes before the grid is
                // bound.
                Objects.Commun.FindIntervening.PositionnerFilter(TxtFilterName, TxtFilterFirstName, TxtFilterComment);
                FillGridView();
                PositionnerData();
                InitializeDiv();
                // Sets the headers and rebinds, so it runs after FillGridView has set the data
                // source.
                InitializeGlobalisation();
                TxtFindName.Focus();
            }
        }
        #endregion

        #region IsLocalPath
        /// <summary>
        /// Tells whether a return path points inside this site
        /// </summary>
        private static bool IsLocalPath(string url)
        {
            // Empty input or a leading whitespace character makes the path non-local.
            if (string.IsNullOrEmpty(url) || char.IsWhiteSpace(url[0]))
                return false;
            foreach (char c in url)
            {
                // Any control character or backslash anywhere rejects the path.
                if (char.IsControl(c) || c == '\\')
                    return false;
            }
            // A rooted path counts as local unless it starts with two slashes: "/app/page.aspx"
            // gives true, "//host/x" gives false.
            if (url.StartsWith("/"))
                return !url.StartsWith("//");
            // An application-relative path such as "~/Modules/x.aspx" is local.
            if (url.StartsWith("~/"))
                return true;
            Uri uri;
            return !Uri.TryCreate(url, UriKind.Absolute, out uri);
        }
        #endregion

        #region AddSabierToControls
        /// <summary>
        /// AddSabierToControls
        /// </summary>
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSaveSearch);
            Objects.Commun.Commun.AddSurvol(ImgBtnNew);
            Objects.Commun.Commun.AddSurvol(ImgBtnSearch);
            Objects.Commun.Commun.AddSurvol(ImgBtnCancelSearch);
            Objects.Commun.Commun.AddSurvol(ImgBtnAccepted);
            Objects.Commun.Commun.AddSurvol(ImgBtnNotAccepted);

        }
        #endregion
        #region InitializeGlobalisation
        /// <summary>
        /// InitializeGlobalisation
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnCancelSearch.ToolTip = Resources.Commun.ImgBtnCancel;
            ImgBtnSaveSearch.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnSearch.ToolTip = Resources.Commun.LblSearch;
            ImgBtnNew.ToolTip = Resources.Commun.LblNew;

            LblName.Text = Resources.Commun.LblName;
            LblFirstName.Text = Resources.Commun.LblFirstName;

            LblComment.Text = Resources.Commun.LblComment;
            LblFindName.Text = Resources.Commun.LblName;
            LblFindFirstName.Text = Resources.Commun.LblFirstName;

            ImgBtnCollapse.ToolTip = Resources.Commun.ImgBtnCollapse;
            ImgBtnShow.ToolTip = Resources.Commun.ImgBtnShow;
            ImgBtnAccepted.ToolTip = Resources.Commun.LblAccepted;
            ImgBtnNotAccepted.ToolTip = Resources.Commun.LblNotAccepted;

            // Header indices 3 to 5 follow the column order in the markup, so adding or moving
            // columns shifts them.
            GVResults.Columns[3].HeaderText = Resources.Commun.LblName;
            GVResults.Columns[4].HeaderText = Resources.Commun.LblFirstName;
            GVResults.Columns[5].HeaderText = Resources.Commun.LblComment;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;

            LblFindSpeciality.Text = Resources.Commun.LblSpeciality;
            LblFindFunction.Text = Resources.Commun.LblFunction;

            // Rebinds so the new header texts show; the data source set earlier in this request is
            // reused.
            GVResults.DataBind();
        }
        #endregion Methodes

        #region InitializeSession
        /// <summary>
        /// InitializeSession
        /// </summary>
        private void InitializeSession(int value, int mode, string key)
        {
            // Mode 0 selects row value on the current page and syncs the key and page index; mode
            // 1 looks for the row whose hidden key label equals key, selects it through mode 0 and
            // ticks its box; any other mode does nothing.
            Label LblInterveningKey;
            CheckBox chkSelect;
            switch (mode)
            {
                case 0:
                    GVResults.SelectedIndex = value;
                    Session["InterveningFindCurrentIndex"] = value;
                    // The key is read only when the list has items and a row is selected;
                    // otherwise the previous InterveningKey stays.
                    if (PrivetecSession.FindInterveningList.Count > 0 && GVResults.SelectedDataKey != null)
                        InterveningKey = GVResults.SelectedDataKey["InterveningKey"].ToString();
                    // The session entry must hold an int. A stored page that still exists is
                    // applied; otherwise the grid's current page is written back. For example,
                    // stored 3 with PageCount 2 keeps the grid's page and stores it.
                    if ((int)Session["InterveningFindCurrentPageIndex"] < GVResults.PageCount)
                        GVResults.PageIndex = (int)Session["InterveningFindCurrentPageIndex"];
                    else
                        Session["InterveningFindCurrentPageIndex"] = GVResults.PageIndex;
                    GVResults.UpdateAfterCallBack = true;
                    break;
                case 1:
                    // Rows without the hidden key label are skipped; each match also ticks that
                    // row's checkbox.
                    foreach (GridViewRow row in GVResults.Rows)
                    {
                        LblInterveningKey = (Label)row.FindControl("LblInterveningKey");
                        chkSelect = (CheckBox)row.FindControl("chkSelect");
                        if (LblInterveningKey != null && key == LblInterveningKey.Text)
                        {
                            InitializeSession(row.RowIndex, 0, "");
                            chkSelect.Checked = true;
                        }
                    }
                    break;
                default:
                    break;
            }
        }
        #endregion
        #region SaveAcceptedData
        /// <summary>
        /// SaveAcceptedData
        /// </summary>
        private void SaveAcceptedData(string mode)
        {
            int index = 0;
            int rowIndex;
            FindIntervening findInterveningList;
            List<FindIntervening> interveningList = new List<FindIntervening>();
            GridViewRow row;
            CheckBox chkSelect;

            // index counts positions in the whole list, and rowIndex maps it onto the visible
            // page. With PageSize 10 and PageIndex 2, item 23 maps to row 3, while items on other
            // pages keep their Accepted value.
            foreach (FindIntervening findIntervening in PrivetecSession.FindInterveningList)
            {
                rowIndex = index - GVResults.PageIndex * GVResults.PageSize;
                if (rowIndex >= 0 && rowIndex <= GVResults.Rows.Count - 1 && GVResults.Rows.Count > 0)
                {
                    row = GVResults.Rows[rowIndex];
                    chkSelect = (CheckBox)row.FindControl("chkSelect");
                    if (chkSelect != null)
                        findIntervening.Accepted = chkSelect.Checked;
                }
                index++;
            }
            // "NONACCEPTER" keeps only the unticked items, so every ticked item is dropped and the
            // new list replaces the session list.
            if (mode == "NONACCEPTER")
            {
                for (int i = 0; i < PrivetecSession.FindInterveningList.Count; i++)
                {
                    findInterveningList = PrivetecSession.FindInterveningList[i];
                    if (!findInterveningList.Accepted)
                        interveningList.Add(findInterveningList);

                }
                PrivetecSession.FindInterveningList = interveningList;
            }

            // Any mode ends by refreshing the accepted data and rebinding the grid.
            Objects.Commun.FindIntervening.FillAcceptedData();
            FillGridView();
        }
        #endregion
        #region Check
        /// <summary>
        /// Check
        /// </summary>
        private void Check()
        {
            int index = 0;
            GridViewRow row;
            CheckBox chkSelect;
            foreach (FindIntervening findPharmacy in PrivetecSession.FindInterveningList)
            {
                row = GVResults.Rows[index];
                chkSelect = (CheckBox)row.FindControl("chkSelect");
                if (chkSelect != null)
                    chkSelect.Checked = findPharmacy.Accepted;
            }
           
        }
        #endregion
        #region FillGridView
        /// <summary>
        /// FillGridView
        /// </summary>
        public void FillGridView()
        {
            // Binds the whole session list and lets the grid page it. The current row index entry
            // in session must hold an int.
            GVResults.DataSource = PrivetecSession.FindInterveningList;
            GVResults.DataBind();
            InitializeSession((int)Session["InterveningFindCurrentIndex"], 0, "");
            // An empty grid always clears the check-all box; otherwise the box follows the stored
            // flag.
            if (GVResults.Rows.Count == 0)
                chkSelectAll.Checked = false;
            else
                chkSelectAll.Checked = PrivetecSession.IsInterveningCheckAll;

            GVResults.UpdateAfterCallBack = true;

            // An empty grid shows "Page : 0 / 0"; otherwise the page is shown one-based, so
            // PageIndex 1 of 3 shows "Page : 2 / 3".
            if (GVResults.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVResults.PageIndex.ToString() + " / " + GVResults.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVResults.PageIndex + 1).ToString() + " / " + GVResults.PageCount.ToString();

        }
        #endregion
        #region InitializeSessionList
        /// <summary>
        /// InitializeSessionList
        /// </summary>
        private void InitializeSessionList()
        {
            // FindData rebuilds the session list from the query that SearchRequest returns, then
            // the grid is rebound.
            Objects.Commun.FindIntervening.FindData("", SearchRequest(), Profile.Culture);
            FillGridView();
        }
        #endregion

        #region GVResults_RowDataBound
        /// <summary>
        /// GVResults_RowDataBound
        /// </summary>
        protected void GVResults_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        }
        #endregion
        #region SearchRequest
        /// <summary>
        /// Search Request
        /// </summary>
        /// <returns>string</returns>
        private string SearchRequest()
        {
            string request;
            // The base query leaves out key 0, and each filter is appended with "and".
            request = "Select * from Privetec_Intervening Where 1=1 and InterveningKey != 0";

            // A leading space asks for a contains match: " dup" gives "%dup%", while "dup" gives
            // the starts-with "dup%". Single quotes are doubled, so "O'Neil" becomes 'O''Neil%'.
            if (TxtFindName.Text.StartsWith(" "))
            {
                if (TxtFindName.Text.Length > 0)
                    request += " and Name like '%" + TxtFindName.Text.Trim().Replace("'", "''") + "%' ";
            }
            else
            {
                if (TxtFindName.Text.Length > 0)
                    request += " and Name like '" + TxtFindName.Text.Trim().Replace("'", "''") + "%' ";
            }

            if (TxtFindFirstName.Text.StartsWith(" "))
            {
                if (TxtFindFirstName.Text.Length > 0)
                    request += " and FirstName like '%" + TxtFindFirstName.Text.Trim().Replace("'", "''") + "%' ";
            }
            else
            {
                if (TxtFindFirstName.Text.Length > 0)
                    request += " and FirstName like '" + TxtFindFirstName.Text.Trim().Replace("'", "''") + "%' ";
            }

            // "ALL" is the blank item added by FillDrpFunction and FillDrpSpeciality and means no
            // filter on that code.
            if (DrpFunction.SelectedValue != "ALL")
                request += " and FunctionCode like '%" + DrpFunction.SelectedValue.Replace("'", "''") + "%' ";

            if (DrpSpeciality.SelectedValue != "ALL")
                request += " and SpecialityCode like '%" + DrpSpeciality.SelectedValue.Replace("'", "''") + "%' ";

            // The raw texts are stored, leading space included, so PositionnerData also restores
            // contains mode.
            Name = TxtFindName.Text;
            FirstName = TxtFindFirstName.Text;

            return request;
        }
        #endregion
        #region ImgBtnSearch_Click
        /// <summary>
        /// ImgBtnSearch_Click
        /// </summary>
        protected void ImgBtnSearch_Click(object sender, ImageClickEventArgs e)
        {
            InitializeSessionList();
            // FillGridView sets the check-all box from the stored flag; the next line then clears
            // only the box, not the flag.
            FillGridView();
            chkSelectAll.Checked = false;
        }
        #endregion
        #region ImgBtnCancel_Click
        /// <summary>
        /// ImgBtnCancel_Click
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            TxtFindFirstName.Text = "";
            TxtFindName.Text = "";
            FillDrpFunction();
            FillDrpSpeciality();
            // Empties the shared list in place, so the grid shows no rows until the next search.
            PrivetecSession.FindInterveningList.Clear();
            FillGridView();
        }
        #endregion
        #region GVResults_RowCommand
        /// <summary>
        /// GVResults_RowCommand
        /// </summary>
        protected void GVResults_RowCommand(object sender, GridViewCommandEventArgs e)
        {
        }

        #endregion
        #region GVResults_Sorting
        /// <summary>
        /// GVResults_Sorting
        /// </summary>
        protected void GVResults_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The direction toggles on every sort whatever the column and is shared with the
            // header link handlers below. A missing value is set to Ascending and then toggled, so
            // the first sort is Descending.
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            else
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();

            Session["SortExpression"] = e.SortExpression;

            // Unlike the header link handlers, this path sorts without first copying the page's
            // checkboxes into the list.
            Objects.Commun.FindIntervening.SortData(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString());
            FillGridView();
        }
        #endregion
        #region ImgBtnSaveSearch_Click
        /// <summary>
        /// ImgBtnSaveSearch_Click
        /// </summary>
        protected void ImgBtnSaveSearch_Click(object sender, ImageClickEventArgs e)
        {
            // Save and Accepted both confirm through InitializeData.
            InitializeData();
        }
        #endregion
        #region PositionnerData
        /// <summary>
        /// PositionnerData
        /// </summary>
        private void PositionnerData()
        {
            TxtFindName.Text = Name;
            TxtFindFirstName.Text = FirstName;
        }
        #endregion
        #region InitializeDiv
        /// <summary>
        /// InitializeDiv
        /// </summary>
        private void InitializeDiv()
        {
            // Needs five session entries holding a bool, an int, a string, a bool and a bool; the
            // collapse and show handlers write all of them.
            PnlTest.Visible = (bool)Session["InterveningPanelTest"];
            PnlGrid.Height = (int)Session["InterveningPanelHeight"];
            div1.Style.Add("Height", Session["InterveningHeightDiv"].ToString());
            ImgBtnCollapse.Visible = (bool)Session["InterveningBtnCollapse"];
            ImgBtnShow.Visible = (bool)Session["InterveningBtnShow"];
        }
        #endregion
        #region ImgBtnAccepted_Click
        /// <summary>
        /// ImgBtnAccepted_Click
        /// </summary>
        protected void ImgBtnAccepted_Click1(object sender, ImageClickEventArgs e)
        {
            InitializeData();
        }
        #endregion
        #region ImgBtnNotAccepted_Click
        /// <summary>
        /// ImgBtnNotAccepted_Click1
        /// </summary>
        protected void ImgBtnNotAccepted_Click1(object sender, ImageClickEventArgs e)
        {
            // Removes the ticked rows, recomputes the check-all flag from the rebound grid, then
            // binds again.
            SaveAcceptedData("NONACCEPTER");
            PrivetecSession.IsInterveningCheckAll = IsAllChecked();
            FillGridView();
        }
        #endregion
        #region InitializeData
        private void InitializeData()
        {
            // Reapplies the current selection so InterveningKey matches the highlighted row before
            // it is handed on.
            if (GVResults.SelectedDataKey != null && GVResults.SelectedIndex != -1)
                InitializeSession(GVResults.SelectedIndex, 0, "");
            SaveAcceptedData("ACCEPTER");
            PrivetecSession.IsInterveningCheckAll = IsAllChecked();
            Objects.Commun.FindIntervening.SetCurrentElement(InterveningKey);
            // Response.Redirect ends the current response, so nothing after it runs when a return
            // path is set.
            if (!string.IsNullOrEmpty(ReturnPath))
                Response.Redirect(ReturnPath);
        }
        #endregion
        #region TxtFilterName_TextChanged
        protected void TxtFilterName_TextChanged(object sender, EventArgs e)
        {
            // All three filter boxes share the same call: FilterData narrows the search query's
            // results by the three boxes, then the grid is rebound.
            Objects.Commun.FindIntervening.FilterData(SearchRequest(), TxtFilterName, TxtFilterFirstName, TxtFilterComment, Profile.Culture);
            FillGridView();
        }
        #endregion
        #region TxtFilterFirstName_TextChanged
        protected void TxtFilterFirstName_TextChanged(object sender, EventArgs e)
        {
            Objects.Commun.FindIntervening.FilterData(SearchRequest(), TxtFilterName, TxtFilterFirstName, TxtFilterComment, Profile.Culture);
            FillGridView();
        }
        #endregion
        #region LblName_Click
        protected void LblName_Click(object sender, EventArgs e)
        {
            // Same shared toggle as GVResults_Sorting; the first click in a session sorts
            // Descending.
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            else
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();

            Session["SortExpression"] = "Name";
            // The ticks are copied into the list before sorting, because SaveAcceptedData maps
            // rows by list position and the sort changes that order.
            SaveAcceptedData("ACCEPTER");
            Objects.Commun.FindIntervening.SortData(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString());
            FillGridView();
        }
        #endregion
        #region LblFirstName_Click
        protected void LblFirstName_Click(object sender, EventArgs e)
        {
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            else
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();

            Session["SortExpression"] = "FirstName";
            SaveAcceptedData("ACCEPTER");
            Objects.Commun.FindIntervening.SortData(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString());
            FillGridView();
        }
        #endregion
        #region TxtFilterComment_TextChanged
        protected void TxtFilterComment_TextChanged(object sender, EventArgs e)
        {
            Objects.Commun.FindIntervening.FilterData(SearchRequest(), TxtFilterName, TxtFilterFirstName, TxtFilterComment, Profile.Culture);
            FillGridView();
        }
        #endregion
        #region LblComment_Click
        protected void LblComment_Click(object sender, EventArgs e)
        {
            if (Session["RefSortDirection"] == null)
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();
            if (Session["RefSortDirection"].ToString().Equals(SortDirection.Ascending.ToString()))
                Session["RefSortDirection"] = SortDirection.Descending.ToString();
            else
                Session["RefSortDirection"] = SortDirection.Ascending.ToString();

            Session["SortExpression"] = "Comment";
            SaveAcceptedData("ACCEPTER");
            Objects.Commun.FindIntervening.SortData(Session["RefSortDirection"].ToString(), Session["SortExpression"].ToString());
            FillGridView();
        }
        #endregion
        #region chkSelectAll_CheckedChanged
        protected void chkSelectAll_CheckedChanged(object sender, EventArgs e)
        {
            // Sets the flag and every item in the list, not just the visible page, then refreshes
            // the accepted data and rebinds.
            PrivetecSession.IsInterveningCheckAll = chkSelectAll.Checked;
            foreach (FindIntervening findIntervening in PrivetecSession.FindInterveningList)
                findIntervening.Accepted = chkSelectAll.Checked;
            Objects.Commun.FindIntervening.FillAcceptedData();
            FillGridView();
        }
        #endregion
        #region chkSelect_OnCheckedChanged
        protected void chkSelect_OnCheckedChanged(object sender, EventArgs e)
        {
            // Updates only the header box; neither the stored flag nor the list changes here.
            chkSelectAll.Checked = IsAllChecked();
        }
        private bool IsAllChecked()
        {
            // An empty grid counts as all ticked. Only rows on the current page are checked, and
            // rows without a checkbox are ignored.
            bool Ret = true;
            CheckBox Chk;
            if (GVResults.Rows.Count > 0)
            {
                foreach (GridViewRow Row in GVResults.Rows)
                {
                    Chk = (CheckBox)Row.FindControl("chkSelect");
                    if (Chk != null && Chk.Checked == false)
                    {
                        Ret = false;
                        break;
                    }
                }
            }
            return Ret;
        }
        #endregion
        #region ImgBtnCollapse_Click
        /// <summary>
        /// ImgBtnCollapse_Click
        /// </summary>
        protected void ImgBtnCollapse_Click(object sender, ImageClickEventArgs e)
        {
            // Collapse hides PnlTest and grows the grid to 410 pixels. The values go to session
            // first so InitializeDiv restores the same layout on a later first load.
            Session["InterveningPanelTest"] = false;
            Session["InterveningPanelHeight"] = 410;
            Session["InterveningHeightDiv"] = "410px";
            Session["InterveningBtnCollapse"] = false;
            Session["InterveningBtnShow"] = true;

            PnlTest.Visible = (bool)Session["InterveningPanelTest"];
            PnlGrid.Height = (int)Session["InterveningPanelHeight"];
            div1.Style.Add("Height", Session["InterveningHeightDiv"].ToString());
            ImgBtnCollapse.Visible = (bool)Session["InterveningBtnCollapse"];
            ImgBtnShow.Visible = (bool)Session["InterveningBtnShow"];
        }
        #endregion
        #region ImgBtnShow_Click
        /// <summary>
        /// ImgBtnShow_Click
        /// </summary>
        protected void ImgBtnShow_Click(object sender, ImageClickEventArgs e)
        {
            // Show reverses Collapse: PnlTest returns and the grid shrinks to 310 pixels.
            Session["InterveningPanelTest"] = true;
            Session["InterveningPanelHeight"] = 310;
            Session["InterveningHeightDiv"] = "310px";
            Session["InterveningBtnShow"] = false;
            Session["InterveningBtnCollapse"] = true;

            PnlTest.Visible = (bool)Session["InterveningPanelTest"];
            PnlGrid.Height = (int)Session["InterveningPanelHeight"];
            div1.Style.Add("Height", Session["InterveningHeightDiv"].ToString());
            ImgBtnCollapse.Visible = (bool)Session["InterveningBtnCollapse"];
            ImgBtnShow.Visible = (bool)Session["InterveningBtnShow"];
        }
        #endregion
        #region ImgBtnCancelSearch_Click
        /// <summary>
        /// ImgBtnCancelSearch_Click
        /// </summary>
        protected void ImgBtnCancelSearch_Click(object sender, ImageClickEventArgs e)
        {
            Response.Redirect(ReturnPath);
        }
        #endregion
        #region ImgBtnNew_Click
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            // The new-record page gets a return path pointing back to this find page, built from
            // the SitePath session entry.
            string permitPath = "/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/InterveningFind.aspx";
            Response.Redirect("/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/InterveningNew.aspx?ReturnPath=" + permitPath);
        }
        #endregion
        #region FillDrpFunction
        /// <summary>
        /// FillDrpFunction
        /// </summary>
        private void FillDrpFunction()
        {
            Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
            Objects.Commun.Commun.SortDrp(DrpFunction, true);
            DrpFunction.Items.Add(new ListItem("", "ALL"));
            DrpFunction.SelectedValue = "ALL";
        }
        #endregion
        #region FillDrpSpeciality
        /// <summary>
        /// FillDrpSpeciality
        /// </summary>
        private void FillDrpSpeciality()
        {
            Objects.Commun.Commun.FillDrpReferenciel("SPECIALITY", DrpSpeciality);
            Objects.Commun.Commun.SortDrp(DrpSpeciality, true);
            DrpSpeciality.Items.Add(new ListItem("", "ALL"));
            DrpSpeciality.SelectedValue = "ALL";
        }
        #endregion
        #endregion

        #region GVResults_SelectedIndexChanging
        /// <summary>
        /// GVResults_SelectedIndexChanging
        /// </summary>
        protected void GVResults_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            CheckBox chkSelect = null;
            // SelectedDataKey is non-null only while a row is selected. The checkbox comes from
            // that row, but the flag is set on the newly selected item in the full list: PageIndex
            // 2, PageSize 10 and NewSelectedIndex 4 mark item 24.
            if (GVResults.SelectedDataKey != null)
                chkSelect = (CheckBox)GVResults.Rows[GVResults.SelectedIndex].FindControl("chkSelect");
            if (chkSelect != null)
                PrivetecSession.FindInterveningList[GVResults.PageIndex * GVResults.PageSize + e.NewSelectedIndex].Accepted = true;
            // Rebinds, then selects the new row, which also updates InterveningKey, and finally
            // refreshes the accepted data.
            FillGridView();
            InitializeSession(e.NewSelectedIndex, 0, "");
            Objects.Commun.FindIntervening.FillAcceptedData();

        }
        #endregion

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // The page index lives in session and FillPageGrid applies it. Previous stops at page
            // 0 and Next at PageCount - 1, so with 3 pages Next from index 2 does nothing.
            if ((int)Session["InterveningFindCurrentPageIndex"] != 0)
            {
                Session["InterveningFindCurrentPageIndex"] = (int)Session["InterveningFindCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["InterveningFindCurrentPageIndex"] != GVResults.PageCount - 1)
            {
                Session["InterveningFindCurrentPageIndex"] = (int)Session["InterveningFindCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the first page; FillPageGrid also selects its first row.
            Session["InterveningFindCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection up one row on the current page; nothing happens at the top row
            // or with no selection.
            if (GVResults.SelectedIndex != 0 && GVResults.SelectedIndex != -1)
            {

                InitializeSession(GVResults.SelectedIndex - 1, 0, "");
            }
        }
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves the selection down one row unless it is on the last row. With no selection
            // (-1) and rows present, it moves to row 0.
            if (GVResults.SelectedIndex != GVResults.Rows.Count - 1)
            {
                InitializeSession(GVResults.SelectedIndex + 1, 0, "");
            }
        }
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Jumps to the last page unless already there.
            if ((int)Session["InterveningFindCurrentPageIndex"] != GVResults.PageCount - 1)
            {
                Session["InterveningFindCurrentPageIndex"] = GVResults.PageCount - 1;
                FillPageGrid();
            }
        }
        private void FillPageGrid()
        {
            // Runs before binding so the stored page index reaches GVResults.PageIndex and row 0
            // becomes selected; its page check uses the PageCount from before the bind.
            InitializeSession(0, 0, "");

            GVResults.DataSource = PrivetecSession.FindInterveningList;
            GVResults.DataBind();

            GVResults.UpdateAfterCallBack = true;

            // Same page status text as FillGridView: "Page : 0 / 0" when empty, one-based
            // otherwise.
            if (GVResults.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVResults.PageIndex.ToString() + " / " + GVResults.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVResults.PageIndex + 1).ToString() + " / " + GVResults.PageCount.ToString();
        }
    }
}
