/*
 * Shows a paged, filterable and sortable grid of products, and keeps its working state in session
 * so that it survives postbacks and Anthem callbacks. The full list lives in "ProductList", the
 * filtered and sorted view in "ProductCurrentViewList", and the filter texts and sort settings in
 * the Product stored at "ProductFilter". The selected row, the page and the selected product's
 * code and label also sit in session, so the web part consumer can read them through
 * IPartageProduct. Most actions follow one path: reload or filter the list, sort it, bind it,
 * locate the selected product again, and then refresh the labels. The code casts "ProductFilter",
 * "ProductCurrentIndex" and "ProductCurrentPageIndex" without null checks, so they must be set
 * before this control first loads.
 */
#region NameSpace;

using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Anthem;
using System.Collections.Generic;
using Objects.Projects;
using Objects.Commun;
using Objects.Users;
using Objects.Editions;
using BLL;
using AnthemExtensions;

#endregion

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_ProductList : System.Web.UI.UserControl, IPartageProduct
    {
        /// <summary>
        /// Gives typed access to the user profile; Culture is used for data and resource lookups,
        /// and Theme is used for row styling and export data.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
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
        protected global::skmMenu.Menu MProducts;
        protected global::AnthemExtensions.FilterTextBox TxtFilterProductLabel;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterChimicalLabel;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.FilterTextBox TxtFilterLaboratoryLabel;
        protected global::Anthem.ImageButton ImgBtnFilter3;
        protected global::AnthemExtensions.FilterTextBox TxtFilterTherapeuticClass1Label;
        protected global::Anthem.ImageButton ImgBtnFilter4;
        protected global::AnthemExtensions.FilterTextBox TxtFilterTherapeuticClass2Label;
        protected global::Anthem.ImageButton ImgBtnFilter5;
        /// <summary>
        /// Columns 0 and 1 are the row action images, shown only with UPDATE rights; columns 3 to 7
        /// are the five label columns, whose headers are localized and reused as filter captions in
        /// the export.
        /// </summary>
        protected global::AnthemExtensions.GridView GVProducts;

        #region Properties

        
        
        /// <summary>
        /// Holds the filtered and sorted products that the grid binds to.
        /// </summary>
        public List<Product> CurrentViewList
        {
            // When the slot is empty, the getter stores a new empty list and returns that stored
            // instance. Callers therefore always get a list, and SortData's in-place sort changes
            // the session copy itself.
            get
            {
                if (Session["ProductCurrentViewList"] != null)
                {
                    return (List<Product>)Session["ProductCurrentViewList"];
                }
                else
                {
                    Session["ProductCurrentViewList"] = new List<Product>();
                    return (List<Product>)Session["ProductCurrentViewList"];
                }
            }
            set { Session["ProductCurrentViewList"] = value; }
        }


        /// <summary>
        /// Holds the label of the selected product, read back as an empty string when nothing was
        /// stored; it fills the "#1" placeholder in the delete confirmation.
        /// </summary>
        public string ProductLabel
        {
            get
            {
                if (Session["P_ProductLabel"] != null)
                {
                    return Session["P_ProductLabel"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["P_ProductLabel"] = value; }
        }




        /// <summary>
        /// Holds the code of the selected product; an empty string means no selection. SetNewIndexs
        /// matches on it to find the selection again after the list changes.
        /// </summary>
        public string ProductCode
        {
            get
            {

                if (Session["ProductSelectedProductKey"] != null)
                {
                    return Session["ProductSelectedProductKey"].ToString();
                }
                else
                {
                    return "";
                }
            }
            set { Session["ProductSelectedProductKey"] = value; }
        }
        #endregion

        /// <summary>
        /// Exposes this control as the provider end of the web part connection, so a connected
        /// consumer receives this instance and reads ProductCode and ProductLabel from it.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Projects.IPartageProduct IPartageProduct()
        {
            return this;
        }

        /// <summary>
        /// Hover setup runs on every request; the rest runs only on the first one, in a fixed
        /// order.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {

            AddSabierToControls();

            if (!IsPostBack)
            {
                // The page size must be set before filtering, because SetNewIndexs divides by
                // PageSize; it comes from parameter code "03" and must be numeric for
                // Convert.ToInt32.
                GVProducts.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                //obtenir par defaut tout les produits
                InitializeSessionList();
                // The filter boxes are filled from the saved filter before FilterGVProducts reads
                // them back, so an earlier filter is restored rather than cleared.
                PositionFilterGVProducts();
                //Executer le Filtre
                FilterGVProducts();

                // Builds the context menu once; the authorization call then receives it together
                // with the product treatment code and the current user.
                FillMenu();
                //verifier l'autorisation
                Commun.AuthorizationMenuContextuel(
                    MProducts,
                    4,
                    Commun.PRODUCTTREAT,
                    Page.User.Identity.Name,
                    Profile.Culture
                );

                // Runs last because it rebinds the grid after deciding which action columns are
                // visible.
                InitializeGlobalisation();
            }
        }

        /// <summary>
        /// Applies Commun.AddSurvol on every request to the five filter buttons and the seven
        /// export and navigation buttons.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnFilter3);
            Commun.AddSurvol(ImgBtnFilter4);
            Commun.AddSurvol(ImgBtnFilter5);

            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets the localized texts, then decides whether the edit and delete columns are visible.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ChkInternalProduct.Text = Resources.Projects.LblInternProductOnly;
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;

            GVProducts.Columns[3].HeaderText = Resources.Projects.LblProductLabel;
            GVProducts.Columns[4].HeaderText = Resources.Projects.LblChemicalName;
            GVProducts.Columns[5].HeaderText = Resources.Projects.LblLaboratory;
            GVProducts.Columns[6].HeaderText = Resources.Projects.LblTherapeuticClass1;
            GVProducts.Columns[7].HeaderText = Resources.Projects.LblTherapeuticClass2;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            //Voir l'autorisation et afficher le bouton S'il a le droit de faire le button edit
            GVProducts.Columns[0].Visible = false;
            // Both action columns start hidden; any single entry with code "UPDATE" in the user's
            // list shows them, and duplicate entries change nothing.
            GVProducts.Columns[1].Visible = false;
            List<TreatmentAuthorization> lst = new List<TreatmentAuthorization>();
            lst = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.PRODUCTTREAT, Profile.Culture);
            foreach (TreatmentAuthorization obj in lst)
            {
                if (obj.AuthorizationCode == "UPDATE")
                {
                    GVProducts.Columns[0].Visible = true;
                    GVProducts.Columns[1].Visible = true;
                }
            }
            // Rebinds so the column visibility and header changes take effect on the data bound
            // earlier in the same request.
            GVProducts.DataBind();
        }

        #region GridView

        /// <summary>
        /// UpdateAfterCallBack makes Anthem send the re-rendered grid back in the callback
        /// response.
        /// </summary>
        public void BindData()
        {
            GVProducts.DataSource = CurrentViewList;
            GVProducts.DataBind();
            GVProducts.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// The order matters: bind the new view, find the selected product in it, apply that row
        /// and page, then refresh the counters. If the product is gone, the previous session
        /// indexes are reused and clamped by InitializeSession.
        /// </summary>
        public void FillGVProducts()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ProductCurrentIndex"]);
            FillLblCurrentItem();
        }
        #endregion

        #region Menu contextuel
        /// <summary>
        /// Adds one image root item with four sub-items. Their command names are the keys that
        /// MProducts_MenuItemClick switches on, and Session["SitePath"] must already be set.
        /// </summary>
        private void FillMenu()
        {
            //editer le style de menu contextuel
            Commun.SetStyleMnuCmdLeft(MProducts);
            //Ajouter les menus pour le menu contextuel
            MProducts.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MProducts.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MProducts.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
            MProducts.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            MProducts.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuComposition, "Composition"));
        }


        #endregion

        #region Grid

        /// <summary>
        /// Runs for each bound row to attach the tooltips for the action images in columns 1 and 0,
        /// the row attributes for the current theme, and the image arguments.
        /// </summary>
        protected void GVProducts_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.AddToolTipToRow(e, 1, 0, Resources.Commun.MnuDelete, Resources.Commun.MnuEdit);
            Commun.RowAddAttributes(e, this, Page, Profile.Theme);
            Commun.AddImagesArguments(e);
        }


        /// <summary>
        /// Acts only when the grid reports a selected key, so selecting nothing leaves the session
        /// untouched.
        /// </summary>
        protected void GVProducts_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (GVProducts.SelectedDataKey != null)
            {
                InitializeSession(GVProducts.SelectedIndex);
            }
        }

        #region Filter et Sort

        /// <summary>
        /// A true Flag means a filter was applied before. Because FilterGVProducts always sets it,
        /// the boxes are restored from the saved texts after the first filter and cleared only
        /// before it.
        /// </summary>
        private void PositionFilterGVProducts()
        {
            if (((Product)Session["ProductFilter"]).Flag == true)
            {
                TxtFilterProductLabel.Text = ((Product)Session["ProductFilter"]).ProductLabel;
                TxtFilterChimicalLabel.Text = ((Product)Session["ProductFilter"]).ChimicalLabel;
                TxtFilterLaboratoryLabel.Text = ((Product)Session["ProductFilter"]).LaboratoryLabel;
                TxtFilterTherapeuticClass1Label.Text = ((Product)Session["ProductFilter"]).TherapeuticClass1Label;
                TxtFilterTherapeuticClass2Label.Text = ((Product)Session["ProductFilter"]).TherapeuticClass2Label;
            }
            else
            {
                TxtFilterProductLabel.Text = "";
                TxtFilterChimicalLabel.Text = "";
                TxtFilterLaboratoryLabel.Text = "";
                TxtFilterTherapeuticClass1Label.Text = "";
                TxtFilterTherapeuticClass2Label.Text = "";
            }
        }


        /// <summary>
        /// Saves the current box texts into the session filter so they outlive the request, then
        /// rebuilds the view from the full list, reapplies the saved sort and rebinds.
        /// </summary>
        private void FilterGVProducts()
        {
            ((Product)Session["ProductFilter"]).Flag = true;
            ((Product)Session["ProductFilter"]).ProductLabel = TxtFilterProductLabel.Text;
            ((Product)Session["ProductFilter"]).ChimicalLabel = TxtFilterChimicalLabel.Text;
            ((Product)Session["ProductFilter"]).LaboratoryLabel = TxtFilterLaboratoryLabel.Text;
            ((Product)Session["ProductFilter"]).TherapeuticClass1Label = TxtFilterTherapeuticClass1Label.Text;
            ((Product)Session["ProductFilter"]).TherapeuticClass2Label = TxtFilterTherapeuticClass2Label.Text;
            
            // FindAll produces a new list, so the full list in "ProductList" is never narrowed by
            // filtering.
            CurrentViewList = ((List<Product>)Session["ProductList"]).FindAll(PrdicateFilter);
            SortData();
            FillGVProducts();
        }


        /// <summary>
        /// Checks the five boxes in column order and drops the product as soon as Commun.IsEquals
        /// returns true for one of them. A product is kept only when all five calls return false.
        /// </summary>
        private bool PrdicateFilter(Product objproduct)
        {
            //chercher si true lire le case de texte sinon quitter la colonne
            if (Commun.IsEquals(TxtFilterProductLabel, objproduct.ProductLabel))
            {
                return false;
            }

            if (Commun.IsEquals(TxtFilterChimicalLabel, objproduct.ChimicalLabel))
            {
                return false;
            }

            if (Commun.IsEquals(TxtFilterLaboratoryLabel, objproduct.LaboratoryLabel))
            {
                return false;
            }

            if (Commun.IsEquals(TxtFilterTherapeuticClass1Label, objproduct.TherapeuticClass1Label))
            {
                return false;
            }

            if (Commun.IsEquals(TxtFilterTherapeuticClass2Label, objproduct.TherapeuticClass2Label))
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Flips the saved direction on every header click, whatever column was clicked: after
        /// "Ascending" on one column, clicking another sorts it "Descending". Any value other than
        /// "Ascending", including an unset one, becomes "Ascending".
        /// </summary>
        protected void GVProducts_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((Product)Session["ProductFilter"]).SortDirection == SortDirection.Ascending.ToString())
            {
                ((Product)Session["ProductFilter"]).SortDirection = SortDirection.Descending.ToString();
            }
            else
            {
                ((Product)Session["ProductFilter"]).SortDirection = SortDirection.Ascending.ToString();
            }
            ((Product)Session["ProductFilter"]).SortColumn = e.SortExpression;
            // After sorting, the selected product is found again and its new row and page are
            // applied, so the selection follows the product rather than staying on the old row
            // number.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["ProductCurrentIndex"]);
        }


        #endregion


        #endregion

        /// <summary>
        /// Hands the grid and the current view, in its filtered and sorted order, to the export
        /// setup.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            Session["GridView"] = GVProducts;
            List<EditionData> lstData = ProductsListEdition(CurrentViewList);
            List<EditionFilter> lstFilter = LstProductsFilter();
            Edition.InitDataExport(GetTitle(), lstData, lstFilter, GetPath(), GetFilterLabel(),GetFilterLabelForPDF(),GetFileName());
            // The export window opens only when there is data; otherwise an alert is shown,
            // although InitDataExport has already been called.
            if (lstData.Count != 0)
            {
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
            else { MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull); }
        }

        /// <summary>
        /// Clears the user's temporary files first, then builds a name from the user name and the
        /// page title after its last colon, skipping the colon and one more character.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(this.Page.User.Identity.Name);
            // For a title "Projects : Products", LastIndexOf gives 9, so Substring starts at 11
            // and the name is "user1_Products". With no colon it starts at 1; a colon in last
            // place makes Substring throw.
            return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
        }

        /// <summary>
        /// Maps the report template under the site path to a physical file path.
        /// </summary>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/ProductsList.rpt");
        }

        /// <summary>
        /// Looks up the report title in the user's culture under the key formed by the product
        /// treatment code plus "01".
        /// </summary>
        private string GetTitle()
        {
            string keyCode = Commun.PRODUCTTREAT + "01";
            return CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Pairs each label column header with its filter text, in the same order as columns 3 to
        /// 7.
        /// </summary>
        private List<EditionFilter> LstProductsFilter()
        {
            List<EditionFilter> lstFilter = new List<EditionFilter>();
            lstFilter.Add(new EditionFilter(GVProducts.Columns[3].HeaderText, TxtFilterProductLabel.Text));
            lstFilter.Add(new EditionFilter(GVProducts.Columns[4].HeaderText, TxtFilterChimicalLabel.Text));
            lstFilter.Add(new EditionFilter(GVProducts.Columns[5].HeaderText, TxtFilterLaboratoryLabel.Text));
            lstFilter.Add(new EditionFilter(GVProducts.Columns[6].HeaderText, TxtFilterTherapeuticClass1Label.Text));
            lstFilter.Add(new EditionFilter(GVProducts.Columns[7].HeaderText, TxtFilterTherapeuticClass2Label.Text));
            return lstFilter;
        }

        /// <summary>
        /// Maps each product to one export row, keeping list order; fields 1 to 5 are the five
        /// labels, and field 10 carries the user's theme.
        /// </summary>
        public List<EditionData> ProductsListEdition(List<Product> lstData)
        {
            List<EditionData> lstEditionData = new List<EditionData>();
            EditionData objEditionData;
            foreach (Product obj in lstData)
            {
                objEditionData = new EditionData();
                objEditionData.DataField1 = obj.ProductLabel;
                objEditionData.DataField2 = obj.ChimicalLabel;
                objEditionData.DataField3 = obj.LaboratoryLabel;
                objEditionData.DataField4 = obj.TherapeuticClass1Label;
                objEditionData.DataField5 = obj.TherapeuticClass2Label;
                objEditionData.DataField10 = Profile.Theme;
                lstEditionData.Add(objEditionData);
            }
            return lstEditionData;
        }

        #region Session
        /// <summary>
        /// Selects a row on the current page, restores the saved page, rebinds, then stores the
        /// selected product's code and label. A value at or past the row count falls back to 0, so
        /// 5 on a page of 3 rows selects row 0.
        /// </summary>
        private void InitializeSession(int value)
        {

            // The row count is the one from the page bound before PageIndex changes below.
            if (value >= GVProducts.Rows.Count)
            {
                value = 0;
            }
            GVProducts.SelectedIndex = value;

            Session["ProductCurrentIndex"] = value;

            // A saved page index that no longer exists, for example 4 when only 3 pages remain, is
            // overwritten with the grid's own page index instead.
            if ((int)Session["ProductCurrentPageIndex"] < GVProducts.PageCount)
            {
                GVProducts.PageIndex = (int)Session["ProductCurrentPageIndex"];
            }
            else
            {
                Session["ProductCurrentPageIndex"] = GVProducts.PageIndex;
            }
            BindData();

            // SelectedDataKey is read only after the rebind, so it belongs to the page now shown;
            // with no selected row, both session values are emptied.
            if (GVProducts.SelectedDataKey != null)
            {
                ProductCode = GVProducts.SelectedDataKey["ProductCode"].ToString();
                ProductLabel = GVProducts.SelectedDataKey["ProductLabel"].ToString();
            }
            else
            {
                ProductCode = "";
                ProductLabel = "";
            }

            FillLblCurrentItem();
        }


        /// <summary>
        /// Reloads the full list in the user's culture, either internal products only or all of
        /// them depending on the checkbox. This replaces the cached list, so the grid picks up
        /// deletions and changes in the source.
        /// </summary>
        private void InitializeSessionList()
        {
            if (ChkInternalProduct.Checked)
            {
                Session["ProductList"] = ProjectManager.ProductsList("InternalProduct", Profile.Culture);
            }
            else
            {
                Session["ProductList"] = ProjectManager.ProductsList("All", Profile.Culture);
            }
        }
        #endregion

        /// <summary>
        /// Returns an empty string, so the export receives no filter label text.
        /// </summary>
        private string GetFilterLabel()
        {
            return "";
        }

        /// <summary>
        /// Also returns an empty string, passed to the export as the PDF filter label.
        /// </summary>
        private string GetFilterLabelForPDF()
        {
            return "";
        }

        #region Menu_Product
        /// <summary>
        /// "New" always opens its window; the other commands act only when a row is selected.
        /// Response.Write sends the opening script as markup in the response.
        /// </summary>
        protected void MProducts_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            
            switch (e.CommandName)
            {

                case "New":
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductsNew.aspx\",'ProductsNew','left=300,top=150,width=327,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    break;
                case "Edit":
                    // Opens the edit window, which relies on the selected product already being
                    // stored in session.
                    if (GVProducts.SelectedDataKey != null)
                    {
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductsEdit.aspx\",'ProductsEdit','left=300,top=150,width=327,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                    }
                    break;
                case "Delete":
                    // Deletion is offered only when the dependency count for the selected product
                    // code is zero; otherwise the user gets an alert and nothing is removed.
                    if (GVProducts.SelectedDataKey != null)
                    {
                        //verifier si ce produit a des references dans d'autres tables
                        int iCount = Commun.DependencyCount("00", "PRODUCTCODE", ProductCode);
                        if (iCount == 0)
                        {
                            BLL.Delegate objDel = new BLL.Delegate(ProductsDelete);
                            // The delegate runs ProductsDelete only after the user confirms; "#1"
                            // in the message is replaced with the product label.
                            MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", ProductLabel), objDel);
                        }
                        else
                        {
                            MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                        }
                    }
                    break;
                case "Composition":
                    if (GVProducts.SelectedDataKey != null)
                    {
                        // The composition window receives the selected product code in its query
                        // string.
                        Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/Compositions.aspx?ProductCode=" + ProductCode + "\",'Compositions','left=180,top=150,width=610,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');  </script></body>");
                    }
                    break;
            }
        }


        /// <summary>
        /// Converts the saved row index into a position in CurrentViewList using Commun.GetIndex,
        /// and deletes that product only if the position is inside the list.
        /// </summary>
        private void ProductsDelete()
        {
            //calculer l'index recharger par rapport à la source
            int iTemp = Commun.GetIndex(GVProducts, (int)Session["ProductCurrentIndex"]);
            if (CurrentViewList.Count > iTemp)
            {
                Product obj = new Product();
                obj = CurrentViewList[iTemp];
                ProjectManager.ProductsDelete("ProductCode", obj);

                // Moves the selection up one row so that the previous product is selected after
                // the reload: row 3 becomes 2, and row 0 stays 0.
                if ((int)Session["ProductCurrentIndex"] > 0)
                {
                    Session["ProductCurrentIndex"] = (int)Session["ProductCurrentIndex"] - 1;
                }
                // Reloads from the source and refilters; the deleted code is no longer found, so
                // the decremented row index is used.
                InitializeSessionList();
                PositionFilterGVProducts();
                FilterGVProducts();
            }
        }
        #endregion

        #region ClickEditDelete

        /// <summary>
        /// Acts only on clicks whose X and Y both fall below 15 pixels on the image. The button's
        /// CommandArgument must hold the row index as an integer.
        /// </summary>
        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgbtnedit = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && imgbtnedit != null)
            {

                InitializeSession(Convert.ToInt32(imgbtnedit.CommandArgument));


                // Runs during an Anthem callback, so the window is opened through client-side
                // script evaluation instead of Response.Write.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/ProductsEdit.aspx\",'ProductsEdit','left=300,top=150,width=327,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
        }

        /// <summary>
        /// Uses the same click-area and CommandArgument rules as Row_Editing, selects the row first
        /// so that ProductCode and ProductLabel describe the clicked product, then checks
        /// dependencies before confirming.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton imgbtndelete = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && imgbtndelete != null)
            {
                InitializeSession(Convert.ToInt32(imgbtndelete.CommandArgument));
                //verifier si ce produit a des referneces dans les autres tables
                int iCount = Commun.DependencyCount("00", "PRODUCTCODE", ProductCode);
                if (iCount == 0)
                {
                    BLL.Delegate objDel = new BLL.Delegate(ProductsDelete);
                    MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", ProductLabel), objDel);
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
        }

        #endregion

        /// <summary>
        /// aller rechercher les valeurs de clé sélectionné dans l'objet selecteur
        /// </summary>
        protected void GVProducts_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Stores the newly chosen row and its product key in session before the grid completes
            // the selection.
            InitializeSession(e.NewSelectedIndex);
        }


        #region Paging
        /// <summary>
        /// Reruns the filter with the current box texts; the selection is kept if the selected
        /// product is still in the result.
        /// </summary>
        protected void ImgBtnFilterProductCode_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVProducts();
        }

        /// <summary>
        /// Does nothing on the first page; otherwise goes back one page and selects its first row.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ProductCurrentPageIndex"] != 0)
            {
                Session["ProductCurrentPageIndex"] = (int)Session["ProductCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Does nothing on the last page. With zero pages, PageCount - 1 is -1, so the index
            // still increments, and InitializeSession then replaces it with the grid's page index.
            if ((int)Session["ProductCurrentPageIndex"] != GVProducts.PageCount - 1)
            {
                Session["ProductCurrentPageIndex"] = (int)Session["ProductCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Jumps to the first page and selects its first row.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["ProductCurrentPageIndex"] = 0;
            FillPageGrid();

        }

        /// <summary>
        /// Moves up one row within the current page only; it does nothing on the first row or when
        /// no row is selected.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((GVProducts.SelectedIndex != 0) && (GVProducts.SelectedIndex != -1))
            {
                InitializeSession(GVProducts.SelectedIndex - 1);
            }

        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            // Moves down one row within the page; it stops on the last row. With no selection, -1
            // becomes row 0 when the page has rows.
            if (GVProducts.SelectedIndex != GVProducts.Rows.Count - 1)
            {
                InitializeSession(GVProducts.SelectedIndex + 1);
            }
        }

        /// <summary>
        /// Jumps to the last page unless it is already shown.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["ProductCurrentPageIndex"] != GVProducts.PageCount - 1)
            {
                Session["ProductCurrentPageIndex"] = GVProducts.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Selects the first row of the page now in session. The status is 1-based when rows exist,
        /// so page index 1 of 3 prints "Page : 2 / 3"; with no rows it prints the raw index.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVProducts.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVProducts.PageIndex.ToString() + " / " + GVProducts.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProducts.PageIndex + 1).ToString() + " / " + GVProducts.PageCount.ToString();
            }
            FillLblCurrentItem();
        }
        #endregion

        /// <summary>
        /// Changing the internal-only scope reloads the full list, restores the saved filter texts
        /// and refilters, so the current filter is applied to the new scope.
        /// </summary>
        protected void ChkInternalProduct_CheckedChanged(object sender, EventArgs e)
        {
            InitializeSessionList();
            PositionFilterGVProducts();
            //Executer le Filtre
            FilterGVProducts();
        }

        /// <summary>
        /// Shows the selected product's position in the whole view and the view's size, for example
        /// "3 / 42", or "0 / 0" when the page has no rows. It also updates the page status the same
        /// way as FillPageGrid.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (GVProducts.Rows.Count > 0)
            {
                // Commun.GetIndex turns the row number on the page into a position in the view,
                // and one is added for display.
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " "
                    + (Commun.GetIndex(GVProducts, GVProducts.SelectedIndex) + 1).ToString()
                    + " / " + CurrentViewList.Count;
            }
            else
            {
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            }

            if (GVProducts.Rows.Count == 0)
            {
                LblStatus.Text = " Page : " + GVProducts.PageIndex.ToString() + " / " + GVProducts.PageCount.ToString();
            }
            else
            {
                LblStatus.Text = " Page : " + (GVProducts.PageIndex + 1).ToString() + " / " + GVProducts.PageCount.ToString();
            }
        }

        #region SetNewIndexs
        /// <summary>
        /// Matches on the selected product code exactly; an empty code matches only products whose
        /// code is also empty.
        /// </summary>
        private bool PrdicateKey(Product obj)
        {
            if (obj.ProductCode == ProductCode)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Turns the selected product's position in the view into a row and a page: with PageSize
        /// 10, position 23 gives row 3 on page 2. When it is not found, the session indexes stay as
        /// they were.
        /// </summary>
        public void SetNewIndexs()
        {
            int intIndex = CurrentViewList.FindIndex(PrdicateKey);
            if (intIndex != -1)
            {
                Session["ProductCurrentIndex"] = intIndex % GVProducts.PageSize;
                Session["ProductCurrentPageIndex"] = intIndex / GVProducts.PageSize;
            }
        }
        #endregion

        /// <summary>
        /// Sorts the session view list in place with a ProductCollection comparer built from the
        /// saved direction and column.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new ProductCollection(((Product)Session["ProductFilter"]).SortDirection, ((Product)Session["ProductFilter"]).SortColumn));
        }
        
    }
}
