/*
 * Shows a filterable, sortable, paged grid of product compositions and shares the selected row
 * with connected web parts. Almost all state is kept in Session: the full list loaded from
 * BLL.ProjectManager, the filtered and sorted view bound to the grid, a ProductComposition object
 * reused to hold the filter texts and sort settings, the row index within the page and the page
 * index. A first load runs InitializeSessionList, PositionFilter and FilterGridView in that order.
 * FilterGridView filters, sorts and then binds, re-locates the selected record and refreshes the
 * selection. Deleting, filtering, sorting, paging and the internal-product checkbox all end up
 * going back through InitializeSession, which copies the selected row's keys into the
 * session-backed interface properties.
 */
#region Using

using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls.WebParts;

using System.Collections.Generic;

using Anthem;
using AnthemExtensions;

using Objects.Commun;
using Objects.Projects;
using Objects.Editions;

using BLL;
#endregion

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
	public partial class Modules_Projects_Controls_ProductCompositionList : UserControl, IPartageProductComposition
	{
        /// <summary>
        /// Casts the context profile so that Culture and Theme can be passed to the BLL calls and
        /// the row helpers.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Server controls from the markup; grid columns 2 and 3 take the product and chemical
        /// headers, and columns 0 and 1 are shown or hidden in InitializeGlobalisation.
        /// </summary>
        protected global::Anthem.Panel PanelMenu;
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnDebut;
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        protected global::Anthem.ImageButton ImgBtnPrés;
        protected global::Anthem.ImageButton ImgBtnSuiv;
        protected global::Anthem.ImageButton ImgBtnNextPage;
        protected global::Anthem.ImageButton ImgBtnFin;
        protected global::Anthem.Label LblStatus;
        protected global::Anthem.Label LblNbrItem;
        protected global::Anthem.CheckBox ChkInternalProduct;
        protected global::skmMenu.Menu MProductComposition;
        protected global::Anthem.Panel PnlFilter;
        protected global::AnthemExtensions.FilterTextBox TxtFilterProductCode;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterChimicalCode;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.GridView GVProductComposition;

        #region Properties

        /// <summary>
        /// Filtered and sorted rows that the grid binds to, shared through Session so they survive
        /// postbacks.
        /// </summary>
        public List<ProductComposition> CurrentViewList
        {
            get
            {
                if (Session["ProductCompositionCurrentViewList"] != null)
                {
                    return (List<ProductComposition>)Session["ProductCompositionCurrentViewList"];
                }
                // The getter never returns null: a missing entry is replaced by an empty list,
                // which is then stored and returned.
                Session["ProductCompositionCurrentViewList"] = new List<ProductComposition>();
                return (List<ProductComposition>)Session["ProductCompositionCurrentViewList"];
            }
            set { Session["ProductCompositionCurrentViewList"] = value; }
        }
        #endregion

        #region Events
        /// <summary>
        /// On a first load, Session must already hold a ProductComposition under
        /// ProductCompositionFilter and int values under ProductCompositionCurrentIndex and
        /// ProductCompositionCurrentPageIndex, because these entries are cast or unboxed without a
        /// null check.
        /// </summary>
        protected void Page_Load(object sender, System.EventArgs e)
        {
            // Runs on every request, postbacks included, before the first-load setup.
            AddSabierToControls();
            if (!IsPostBack)
            {
                /* Put user code to initialize the page here */
                GVProductComposition.PageSize = System.Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                // PageSize is set before any filtering because SetNewIndexs divides by it and
                // PageCount depends on it. The loading steps then run in order: fetch the list,
                // restore the filter boxes, filter and bind.
                InitializeSessionList();
                PositionFilter();
                FilterGridView();
                FillMenu();
                // The context menu is built first and then passed for authorization against the
                // composition treatment for the current user and culture.
                Objects.Commun.Commun.AuthorizationMenuContextuel(MProductComposition, 2, Objects.Commun.Commun.COMPOSITIONTREAT, this.Page.User.Identity.Name, Profile.Culture);

                InitializeGlobalisation();
            }
        }
        #endregion

        #region Interface
        public string ProductCode
        {
            // Each selection property returns an empty string when its session entry is absent, so
            // consumers never receive null.
            get { if (Session["CompositionSelectedProductKey"] != null) { return Session["CompositionSelectedProductKey"].ToString(); } return ""; }
            set { Session["CompositionSelectedProductKey"] = value; }
        }
        public string ChimicalCode
        {
            get { if (Session["CompositionSelectedChimicalKey"] != null) { return Session["CompositionSelectedChimicalKey"].ToString(); } return ""; }
            set { Session["CompositionSelectedChimicalKey"] = value; }
        }
        public string ProductLabel
        {
            get { if (Session["P_ProductLabel"] != null) { return Session["P_ProductLabel"].ToString(); } return ""; }
            set { Session["P_ProductLabel"] = value; }
        }
        public string ChimicalLabel
        {
            get { if (Session["P_ChimicalLabel"] != null) { return Session["P_ChimicalLabel"].ToString(); } return ""; }
            set { Session["P_ChimicalLabel"] = value; }
        }

        // This is partage information
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageProductComposition PartageProductComposition()
        {
            // Provider endpoint named FournisseurConsommateur; it hands back this control, so a
            // consumer reads the four selection properties above, which InitializeSession
            // refreshes.
            return this;
        }
        #endregion

        #region Events Functions For Animated Buttons
        /// <summary>
        /// Applies Commun.AddSurvol to the filter, export and navigation image buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            // Filter
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }
        #endregion

        #region Functions
        /// <summary>
        /// Builds one root item with the drop-down image and two subitems whose command names, New
        /// and Delete, are handled in MProductComposition_MenuItemClick.
        /// </summary>
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmdLeft(MProductComposition);
            MProductComposition.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MProductComposition.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MProductComposition.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
        }
        /// <summary>
        /// Predicate for List.FindAll: a row is dropped as soon as Commun.IsEquals returns true for
        /// the product filter box against ProductLabel, or for the chemical filter box against
        /// ChimicalLabel.
        /// </summary>
        private bool PrdicateFilter(ProductComposition objproduct)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterProductCode, objproduct.ProductLabel)) { return false; }
            if (Objects.Commun.Commun.IsEquals(TxtFilterChimicalCode, objproduct.ChimicalLabel)) { return false; }
            return true;
        }
        /// <summary>
        /// Restores the filter boxes from the stored filter. Because FilterGridView sets Flag to
        /// true, after any filtering this puts the last applied texts back and discards anything
        /// typed but not yet applied.
        /// </summary>
        private void PositionFilter()
        {
            if (((ProductComposition)Session["ProductCompositionFilter"]).Flag)
            {
                TxtFilterProductCode.Text = ((ProductComposition)Session["ProductCompositionFilter"]).ProductLabel;
                TxtFilterChimicalCode.Text = ((ProductComposition)Session["ProductCompositionFilter"]).ChimicalLabel;
            }
            else
            {
                TxtFilterProductCode.Text = "";
                TxtFilterChimicalCode.Text = "";
            }
        }
        /// <summary>
        /// Stores the current box texts as the applied filter, rebuilds CurrentViewList from the
        /// full list, sorts it with the stored sort settings and then binds the grid.
        /// </summary>
        private void FilterGridView()
        {
            ((ProductComposition)Session["ProductCompositionFilter"]).Flag = true;
            ((ProductComposition)Session["ProductCompositionFilter"]).ProductLabel = TxtFilterProductCode.Text;
            ((ProductComposition)Session["ProductCompositionFilter"]).ChimicalLabel = TxtFilterChimicalCode.Text;
            // FindAll returns a new list, so the full list in ProductCompositionList is left
            // unfiltered for later refilters.
            CurrentViewList = ((List<ProductComposition>)Session["ProductCompositionList"]).FindAll(PrdicateFilter);
            SortData();
            FillGridView();
        }
        /// <summary>
        /// Binds the grid to CurrentViewList and flags the grid for refresh after an Anthem
        /// callback.
        /// </summary>
        public void BindData()
        {
            GVProductComposition.DataSource = CurrentViewList;
            GVProductComposition.DataBind();
            GVProductComposition.UpdateAfterCallBack = true;
        }
        /// <summary>
        /// Binding has to come before SetNewIndexs and InitializeSession, since both rely on the
        /// grid's PageCount, PageSize and rows for the current data.
        /// </summary>
        private void FillGridView()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ProductCompositionCurrentIndex"]);
            // Adjusts the grid's scrolling layout using the filter panel and a chemical filter
            // box, with fixed pixel widths.
            Objects.Commun.Commun.ShowScroll(GVProductComposition, Unit.Pixel(797), PnlFilter, TxtFilterChimicalCode, Unit.Pixel(399), 18);
            FillLblCurrentItem();
        }
        /// <summary>
        /// Localizes the checkbox, tooltips and the two label column headers. Column 0 is always
        /// hidden, and column 1 is shown only when the user's authorization list for the
        /// composition treatment contains an UPDATE code.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ChkInternalProduct.Text = Resources.Projects.LblInternProductOnly;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            //Column Header
            GVProductComposition.Columns[2].HeaderText = Resources.Projects.LblProduct;
            GVProductComposition.Columns[3].HeaderText = Resources.Projects.LblChemicalName;

            // Navigation
            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            GVProductComposition.Columns[0].Visible = false;
            GVProductComposition.Columns[1].Visible = false;
            List<Objects.Users.TreatmentAuthorization> objList = new List<Objects.Users.TreatmentAuthorization>();
            objList = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.COMPOSITIONTREAT, Profile.Culture);

            foreach (Objects.Users.TreatmentAuthorization obj in objList)
            {
                if (obj.AuthorizationCode == "UPDATE")
                {
                    GVProductComposition.Columns[1].Visible = true;
                }
            }
            // Rebinds after the header and column changes; the data source was already set by
            // BindData earlier in the same request.
            GVProductComposition.DataBind();
        }
        /// <summary>
        /// Selects row value on the stored page and publishes that row's keys. The stored page
        /// index is applied only when it is below PageCount.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (((int)Session["ProductCompositionCurrentPageIndex"]) < GVProductComposition.PageCount)
            {
                GVProductComposition.PageIndex = ((int)Session["ProductCompositionCurrentPageIndex"]);
            }
            else
            {
                Session["ProductCompositionCurrentPageIndex"] = GVProductComposition.PageCount;
            }
            BindData();
            // Clamps a row index that lies past the current page to the first row; for example,
            // value 5 on a page showing 3 rows becomes 0.
            if (value >= GVProductComposition.Rows.Count) { value = 0; }
            GVProductComposition.SelectedIndex = value;
            Session["ProductCompositionCurrentIndex"] = value;
            // Binds again after SelectedIndex is set, so that SelectedDataKey matches the new
            // selection before the keys are read.
            BindData();
            if (GVProductComposition.SelectedDataKey != null)
            {
                // The grid's data keys must include ProductCode, ChimicalCode, ProductLabel and
                // ChimicalLabel.
                ProductCode = GVProductComposition.SelectedDataKey["ProductCode"].ToString();
                ChimicalCode = GVProductComposition.SelectedDataKey["ChimicalCode"].ToString();
                ProductLabel = GVProductComposition.SelectedDataKey["ProductLabel"].ToString();
                ChimicalLabel = GVProductComposition.SelectedDataKey["ChimicalLabel"].ToString();
            }
            else
            {
                // With no selected row, for instance on an empty grid, all four selection values
                // are cleared.
                ProductCode = "";
                ChimicalCode = "";
                ProductLabel = "";
                ChimicalLabel = "";
            }
            FillLblCurrentItem();
        }
        /// <summary>
        /// Replaces only the full list, choosing the All or InternProduct query from the checkbox;
        /// CurrentViewList is not rebuilt until FilterGridView runs.
        /// </summary>
        private void InitializeSessionList()
        {
            if (!ChkInternalProduct.Checked)
            {
                Session["ProductCompositionList"] = BLL.ProjectManager.ProductCompositionList("All", "", "", Profile.Culture);
            }
            else
            {
                Session["ProductCompositionList"] = BLL.ProjectManager.ProductCompositionList("InternProduct", "", "", Profile.Culture);
            }
        }
        #endregion

        #region Events For TextBox Filter of GridView
        /// <summary>
        /// Applies both filter boxes at once, because FilterGridView always reads the two texts
        /// together.
        /// </summary>
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FilterGridView();
        }
        #endregion

        #region Events For GridView
        protected void GVProductComposition_RowDataBound(Object sender, GridViewRowEventArgs e)
        {

            // Per-row helpers receive column indexes 0 and 1 along with the edit and delete
            // captions; AddImagesArguments runs on each bound row.
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Objects.Commun.Commun.RowAddAttributes(e, this, this.Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }
        /// <summary>
        /// The requested row goes through InitializeSession, which sets SelectedIndex itself and
        /// refreshes the shared keys.
        /// </summary>
        protected void GVProductComposition_SelectedIndexChanging(Object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }
        /// <summary>
        /// The direction is toggled whatever the column, so clicking a new column after an
        /// ascending sort gives a descending one.
        /// </summary>
        protected void GVProductComposition_Sorting(Object sender, GridViewSortEventArgs e)
        {
            if (((ProductComposition)Session["ProductCompositionFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((ProductComposition)Session["ProductCompositionFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((ProductComposition)Session["ProductCompositionFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((ProductComposition)Session["ProductCompositionFilter"]).SortColumn = e.SortExpression;
            SortData();
            BindData();
            // SetNewIndexs follows the selected record to its new position after sorting, so the
            // selection moves with it across pages.
            SetNewIndexs();
            InitializeSession((int)Session["ProductCompositionCurrentIndex"]);
        }

        #endregion

        #region Events For Images Of GridView

        /// <summary>
        /// Builds export rows from the filtered view, not only the visible page, together with the
        /// applied filters, then prepares the export through Edition.InitDataExport.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            List<EditionData> lstEdition = ListEdition(CurrentViewList);
            List<EditionFilter> lstFilter = LstFilter();

            Edition.InitDataExport(GetTitle(), lstEdition, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

            // The grid object is stored in Session under GridView alongside the export data.
            Session["GridView"] = GVProductComposition;

            // The export options window opens only when there is at least one row; otherwise an
            // alert about empty print data is shown.
            if (lstEdition.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else { BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull); }
        }

        /// <summary>
        /// Clears the user's temporary files and then builds a base file name. For a page title
        /// "Projects : Compositions", LastIndexOf(':') + 2 skips the colon and the space, which
        /// gives "user_Compositions"; with no colon the substring starts at index 1.
        /// </summary>
        private string GetFileName()
        {
           // clear files temp 
            Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);           
                      
            if (string.IsNullOrEmpty(this.Page.Title))
            {                
                return this.Page.User.Identity.Name;
            }
            else
            {
                return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
            }
        }

        /// <summary>
        /// Maps the Crystal report file under the site path held in Session["SitePath"].
        /// </summary>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/ProductCompositionList.rpt");
        }
        /// <summary>
        /// The report title is a reference label looked up with the composition treatment code plus
        /// "01", under SIMEDITION, in the user's culture.
        /// </summary>
        private string GetTitle()
        {
            string key = Objects.Commun.Commun.COMPOSITIONTREAT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", key, "SIMEDITION", Profile.Culture);
        }
        /// <summary>
        /// Pairs each localized column header with its filter text, in the same order as columns 2
        /// and 3.
        /// </summary>
        private List<EditionFilter> LstFilter()
        {
            List<EditionFilter> lstFilter = new List<EditionFilter>();
            lstFilter.Add(new EditionFilter(GVProductComposition.Columns[2].HeaderText, TxtFilterProductCode.Text));
            lstFilter.Add(new EditionFilter(GVProductComposition.Columns[3].HeaderText, TxtFilterChimicalCode.Text));

            return lstFilter;
        }

        /// <summary>
        /// Each composition becomes one EditionData row: DataField1 holds the product label,
        /// DataField2 the chemical label and DataField10 the user's theme.
        /// </summary>
        public List<EditionData> ListEdition(List<ProductComposition> lstData)
        {
            List<EditionData> lst = new List<EditionData>();
            EditionData newdata;

            //Create a data Rows from current list
            foreach (ProductComposition obj in lstData)
            {
                newdata = new EditionData();
                //datafields limit 10
                newdata.DataField1 = obj.ProductLabel;
                newdata.DataField2 = obj.ChimicalLabel;

                newdata.DataField10 = Profile.Theme;

                lst.Add(newdata);
            }
            return lst;
        }
        /// <summary>
        /// Both filter labels passed to the export are empty strings.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        private string GetFilterLabelForPDF()
        {
            return "";
        }
        /// <summary>
        /// New and Edit write a window.open script straight into the response. Edit passes the
        /// selected ProductCode and ChimicalCode in the query string, and only when a row is
        /// selected.
        /// </summary>
        protected void MProductComposition_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {

            switch (e.CommandName)
            {
                case "New":
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductCompositionsNew.aspx\",'ProductCompositionNew','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                        break;
                    }
                case "Edit":
                    {
                        if (GVProductComposition.SelectedDataKey != null)
                        {
                            Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductCompositionsEdit.aspx?ProductCode=" + ProductCode + "&ChimicalCode=" + ChimicalCode + "\",'ProductCompositionEdit','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                        }
                        break;
                    }
                case "Delete":
                    {
                       
                        // Delete asks for confirmation only when a row is selected and a chemical
                        // code is present; the confirmation message replaces #1 with "product /
                        // chemical", and ProductCompositionDelete runs once it is confirmed.
                        if (GVProductComposition.SelectedDataKey != null && !string.IsNullOrEmpty(ChimicalCode))
                        {
                            BLL.Delegate dOk = new BLL.Delegate(ProductCompositionDelete);
                            MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", ProductLabel + " / " + ChimicalLabel), dOk);
                        }
                        break;
                    }
            }
        }

        /// <summary>
        /// Reacts only to clicks within the top-left 15 by 15 pixels of the image. CommandArgument
        /// is parsed as an in-page row index and selected first, so the edit window receives that
        /// row's codes.
        /// </summary>
        protected void Row_Editing(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.ImageButton pSender = (Anthem.ImageButton)sender;

            if (e.X < 15 && e.Y < 15 && pSender != null)
            {
                InitializeSession(Convert.ToInt32(pSender.CommandArgument));
                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductCompositionsEdit.aspx?ProductCode=" + ProductCode + "&ChimicalCode=" + ChimicalCode + "\",'ProductCompositionEdit','left=300,top=150,width=325,height=500,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
        }
        /// <summary>
        /// Same click-area check and row selection as Row_Editing, but it confirms with
        /// MessageManager.Confirm instead of ConfirmPost and skips rows with an empty chemical
        /// code.
        /// </summary>
        protected void Row_Deleting(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.ImageButton pSender = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && pSender != null)
            {
                InitializeSession(Convert.ToInt32(pSender.CommandArgument));
                if (!String.IsNullOrEmpty(ChimicalCode))
                {
                    BLL.Delegate dOk = new BLL.Delegate(ProductCompositionDelete);
                    MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", ProductLabel + " / " + ChimicalLabel), dOk);
                }
            }
        }
        /// <summary>
        /// Deletes the composition at the selected position and reloads everything.
        /// </summary>
        private void ProductCompositionDelete()
        {
            ProductComposition objCompo = new ProductComposition();
            //On recupère le currentindex en tenant compte du changement de page
            int _translateCurrentIndex = Commun.GetIndex(GVProductComposition, (int)Session["ProductCompositionCurrentIndex"]);
            // The bounds check skips the delete when the translated index lies past the end of the
            // view.
            if (CurrentViewList.Count > _translateCurrentIndex)
            {
                objCompo = CurrentViewList[_translateCurrentIndex];
                BLL.ProjectManager.ProductCompositionDelete("ChimicalCode", objCompo.ProductCode, objCompo.ChimicalCode);

                // After the delete, SetNewIndexs cannot find the removed record and leaves the
                // indexes alone, so this decrement moves the selection to the row above; for
                // example, row 4 becomes row 3, and row 0 stays 0.
                if ((int)Session["ProductCompositionCurrentIndex"] > 0)
                {
                    Session["ProductCompositionCurrentIndex"] = (int)Session["ProductCompositionCurrentIndex"] - 1;
                }
                // Reloads from the BLL so that the deleted record disappears, then reapplies the
                // stored filter and sort.
                InitializeSessionList();
                PositionFilter();
                FilterGridView();
            }
        }
        #endregion

        #region Events For Navigate Buttons

        /// <summary>
        /// Each page button changes only the stored page index; FillPageGrid then binds and selects
        /// the first row of that page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["ProductCompositionCurrentPageIndex"] != 0)
            {
                Session["ProductCompositionCurrentPageIndex"] = (int)Session["ProductCompositionCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Stops at the last page, which is PageCount - 1.
            if ((int)Session["ProductCompositionCurrentPageIndex"] != GVProductComposition.PageCount - 1)
            {
                Session["ProductCompositionCurrentPageIndex"] = (int)Session["ProductCompositionCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["ProductCompositionCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        /// <summary>
        /// Moves within the current page only: nothing happens on the first row or when no row is
        /// selected (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((GVProductComposition.SelectedIndex != 0) && (GVProductComposition.SelectedIndex != -1))
            {
                InitializeSession(GVProductComposition.SelectedIndex - 1);
            }
        }
        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // From index -1 with at least one row, this selects row 0; on the last row nothing
            // happens.
            if (GVProductComposition.SelectedIndex != GVProductComposition.Rows.Count - 1)
            {
                InitializeSession(GVProductComposition.SelectedIndex + 1);
            }
        }
        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["ProductCompositionCurrentPageIndex"] != GVProductComposition.PageCount - 1)
            {
                Session["ProductCompositionCurrentPageIndex"] = (GVProductComposition.PageCount - 1);
                FillPageGrid();
            }
        }
        /// <summary>
        /// Selects row 0 of the stored page and refreshes both labels. The status shows pages
        /// counted from 1, so page index 0 of 3 reads "Page : 1 / 3"; an empty grid shows the raw
        /// index, "Page : 0 / 0".
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            //On remplit la pagination
            if (GVProductComposition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + (GVProductComposition.PageIndex).ToString() + " / " + GVProductComposition.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProductComposition.PageIndex + 1).ToString() + " / " + GVProductComposition.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        #endregion

        #region Events For CheckBox
        /// <summary>
        /// A changed checkbox reloads the full list, puts the last applied filter texts back and
        /// refilters.
        /// </summary>
        protected void ChkInternalProduct_CheckedChanged(object sender, System.EventArgs e)
        {
            InitializeSessionList();
            PositionFilter();
            FilterGridView();
        }
        #endregion

        #region Special Functions
        /// <summary>
        /// Shows the selected record's position across all pages: Commun.GetIndex turns the in-page
        /// SelectedIndex into a list position, plus 1, shown over the total of filtered rows. An
        /// empty grid shows "0 / 0".
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVProductComposition.Rows.Count > 0)
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVProductComposition, GVProductComposition.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }
            //On remplit la pagination
            if (GVProductComposition.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + (GVProductComposition.PageIndex).ToString() + " / " + GVProductComposition.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProductComposition.PageIndex + 1).ToString() + " / " + GVProductComposition.PageCount.ToString();
            }
        }
        //Methode permettant de retourner un prédicat(condition)
        private bool PrdicateKey(ProductComposition obj)
        {
            //On retourne une fiche en fonction du code
            if (obj.ProductCode == ProductCode && obj.ChimicalCode == ChimicalCode)
            {
                return true;
            }
            else
            {
                return false;
            }
        }
        /// <summary>
        /// Turns the selected record's position in the whole view into a row and a page. With
        /// PageSize 10, list index 23 gives row 3 on page 2. When the record is absent (-1), both
        /// stored indexes are left unchanged.
        /// </summary>
        public void SetNewIndexs()
        {
            //On recupère le nouveau index
            int _index = CurrentViewList.FindIndex(delegate(ProductComposition obj)
            {
                return PrdicateKey(obj);
            }
            );
            if (_index != -1)
            {
                Session["ProductCompositionCurrentIndex"] = _index % GVProductComposition.PageSize;
                Session["ProductCompositionCurrentPageIndex"] = _index / GVProductComposition.PageSize;
            }
        }
        /// <summary>
        /// Sorts the session-held view in place with a ProductCompositionCollection comparer built
        /// from the stored direction and column, so the grid must be bound again afterwards.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new ProductCompositionCollection(((ProductComposition)Session["ProductCompositionFilter"]).SortDirection, ((ProductComposition)Session["ProductCompositionFilter"]).SortColumn));
        }
        #endregion
	}
}
