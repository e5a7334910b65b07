/*
 * Shows the treatments of one module in a grid that can be paged, sorted and filtered, and keeps
 * its working state in session so that state survives callbacks. The module's full list is loaded
 * into Session["TreatmentList"]. The three filter boxes narrow it into CurrentViewList, which is
 * then sorted and bound to the grid. The selection is held both as a row and page index and as a
 * pair of treatment and theme codes. After each refilter or sort the codes are searched for again,
 * so the same treatment stays selected. As a web part connection the control takes in a module
 * code and hands out the selected treatment code, and it can export the current view or open an
 * edit window.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Web.UI;
using System.Collections.Generic;
using Anthem;
using Resources;

namespace Modules.Commun.Controls
{
    /// <summary>
    /// Implements IPartageCodeTreat through the session-backed CodeTreat property, so the object
    /// returned by PartageCodeTreat always reflects the latest selection.
    /// </summary>
    public class Modules_Parameters_Controls_TreatmentList : System.Web.UI.UserControl, Objects.Commun.IPartageCodeTreat
    {
        protected Anthem.ImageButton ImgBtnExport;
        protected Anthem.ImageButton ImgBtnDebut;
        protected Anthem.ImageButton ImgBtnPrevPage;
        protected Anthem.ImageButton ImgBtnPrés;
        protected Anthem.ImageButton ImgBtnSuiv;
        protected Anthem.ImageButton ImgBtnNextPage;
        protected Anthem.ImageButton ImgBtnFin;
        protected Anthem.Label LblStatus;
        protected Anthem.Label LblSeparator;
        protected Anthem.Label LblNbrItem;
        protected skmMenu.Menu MTreatments;
        protected Anthem.Panel PanelGVRefMenu;
        protected AnthemExtensions.FilterTextBox TxtFilterLabel;
        protected Anthem.ImageButton ImgBtnFilter1;
        protected AnthemExtensions.FilterTextBox TxtFilterTheme;
        protected Anthem.ImageButton ImgBtnFilter2;
        protected AnthemExtensions.FilterTextBox TxtFilterDefaultView;
        protected Anthem.ImageButton ImgBtnFilter3;
        protected Anthem.Panel PnlFilter;
        /// <summary>
        /// Bound from CurrentViewList. Columns 2 to 4 hold label, theme and default view, and
        /// column 0 holds the edit image, which is hidden unless the user has UPDATE rights.
        /// </summary>
        protected AnthemExtensions.GridView GVTreatments;

        #region ProfileAndApplication
        protected ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }

        protected ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }
        #endregion

        /// <summary>
        /// Backs the filtered and sorted view with a session entry. The getter stores an empty list
        /// on first access, so callers such as FillLblCurrentItem and SetNewIndexs never see null.
        /// </summary>
        public List<Objects.Commun.Treatment> CurrentViewList
        {
            get
            {
                if (Session["TreatmentCurrentViewList"] != null)
                    return (List<Objects.Commun.Treatment>)Session["TreatmentCurrentViewList"];
                else
                {
                    Session["TreatmentCurrentViewList"] = new List<Objects.Commun.Treatment>();
                    return (List<Objects.Commun.Treatment>)Session["TreatmentCurrentViewList"];
                }
            }
            set
            {
                Session["TreatmentCurrentViewList"] = value;
            }
        }

        /// <summary>
        /// Returns an empty string rather than null when nothing is selected, so comparisons in
        /// PrdicateKey stay safe.
        /// </summary>
        public string CodeTreat
        {
            get
            {
                if (Session["TreatmentSelectedKey"] != null)
                    return Session["TreatmentSelectedKey"].ToString();
                else
                    return "";
            }
            set
            {
                Session["TreatmentSelectedKey"] = value;
            }
        }

        public string ThemeCode
        {
            get
            {
                if (Session["C_ThemeCode"] != null)
                    return Session["C_ThemeCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["C_ThemeCode"] = value;
            }
        }

        /// <summary>
        /// The module code last received through Consommation. An empty string means no module has
        /// been received yet in this session.
        /// </summary>
        public string CodeModule
        {
            get
            {
                if (Session["C_CodeModule"] != null)
                    return Session["C_CodeModule"].ToString();
                else
                    return "";
            }
            set
            {
                Session["C_CodeModule"] = value;
            }
        }

        #region PageLoad
        /// <summary>
        /// On the first load the steps run in a fixed order: load the list, restore the filter
        /// text, filter and bind, build the menu, then set column headers and visibility.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            AddSabierToControls();

            if (!IsPostBack)
            {
                InitializeSessionList();
                // The page size comes from a stored parameter converted with Convert.ToInt32. It
                // must be numeric, and it must be set before filtering, because SetNewIndexs
                // divides by PageSize.
                GVTreatments.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
                // Reads Session["TreatmentFilter"], which must already hold a Treatment object. A
                // missing entry makes the cast and property access throw NullReferenceException.
                PositionFilterGVTreatments();
                FilterGVTreatments();
                FillMenu();
                // Runs after FillMenu, so the menu already contains its Edit item when the
                // authorization call receives it.
                Objects.Commun.Commun.AuthorizationMenuContextuel(MTreatments, 1, Objects.Commun.Commun.TREATMENT, Page.User.Identity.Name, Profile.Culture);
                InitializeGlobalisation();
            }
        }

        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
            Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
            Objects.Commun.Commun.AddSurvol(ImgBtnExport);
            Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
            Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
            Objects.Commun.Commun.AddSurvol(ImgBtnFin);
            Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
            Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
        }

        /// <summary>
        /// Sets localized tooltips and headers. The headers of columns 2 to 4 are reused later by
        /// LstTreatmentsFilter as the export filter captions.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;

            GVTreatments.Columns[2].HeaderText = Resources.Commun.LblLabel;
            GVTreatments.Columns[3].HeaderText = Resources.Commun.LblTheme;
            GVTreatments.Columns[4].HeaderText = Resources.Commun.LblDefaultView;

            ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

            // Hidden by default. It becomes visible if any authorization in the list has code
            // UPDATE, and duplicates change nothing.
            GVTreatments.Columns[0].Visible = false;

            List<Objects.Users.TreatmentAuthorization> lstTreatAuthorizations = new List<Objects.Users.TreatmentAuthorization>();
            lstTreatAuthorizations = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.TREATMENT, Profile.Culture);
            foreach (Objects.Users.TreatmentAuthorization objTreatAuthorization in lstTreatAuthorizations)
            {
                if (objTreatAuthorization.AuthorizationCode == "UPDATE")
                    GVTreatments.Columns[0].Visible = true;
            }
            GVTreatments.DataBind();
        }
        #endregion


        public void BindData()
        {
            // Always binds the whole CurrentViewList. The GridView's own paging then picks the
            // rows of PageIndex, which is why page and row indexes are kept separately in session.
            GVTreatments.DataSource = CurrentViewList;
            GVTreatments.DataBind();
            // Flags the Anthem grid to be re-rendered in the callback response.
            GVTreatments.UpdateAfterCallBack = true;
        }


        #region Connections
        /// <summary>
        /// Web part consumer for the shared module code. When the code is unchanged nothing is
        /// reloaded, so repeated connection calls keep the current filter and selection.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(Objects.Commun.IPartageCodeModule c)
        {
            if (CodeModule != c.CodeModule)
            {
                CodeModule = c.CodeModule;
                // Must run before FilterGVTreatments, because filtering reads
                // Session["TreatmentList"] for the new module.
                InitializeSessionList();
                PositionFilterGVTreatments();
                FilterGVTreatments();
            }
        }

        /// <summary>
        /// Provider side of the same connection name. It returns the control itself, whose
        /// CodeTreat reads the session value set in InitializeSession.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
        public Objects.Commun.IPartageCodeTreat PartageCodeTreat()
        {
            return this;
        }
        #endregion


        #region MenuFunctions
        private void FillMenu()
        {
            Objects.Commun.Commun.SetStyleMnuCmdLeft(MTreatments);
            // The top item holds only the drop-down image. Its one sub-item carries command name
            // "Edit", which MTreatments_MenuItemClick matches.
            MTreatments.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MTreatments.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
        }
        #endregion



        #region GVTreatmentsFunctions
        protected void GVTreatments_RowDataBound(object sender, System.Web.UI.WebControls.GridViewRowEventArgs e)
        {
            Objects.Commun.Commun.AddToolTipToRow(e, 0, 0, Resources.Commun.MnuEdit, "");
            Objects.Commun.Commun.RowAddAttributesSurvole(e, this, Page, Profile.Theme);
            Objects.Commun.Commun.AddImagesArguments(e);
        }



        /// <summary>
        /// Copies the saved filter back into the text boxes only when Flag is set. Otherwise it
        /// clears them, so the first filter then matches on empty text.
        /// </summary>
        private void PositionFilterGVTreatments()
        {
            if (((Objects.Commun.Treatment)Session["TreatmentFilter"]).Flag)
            {
                TxtFilterTheme.Text = ((Objects.Commun.Treatment)Session["TreatmentFilter"]).ThemeLabel;
                TxtFilterLabel.Text = ((Objects.Commun.Treatment)Session["TreatmentFilter"]).TreatmentLabel;
                TxtFilterDefaultView.Text = ((Objects.Commun.Treatment)Session["TreatmentFilter"]).DefaultViewLabel;
            }
            else
            {
                TxtFilterTheme.Text = "";
                TxtFilterLabel.Text = "";
                TxtFilterDefaultView.Text = "";
            }
        }

        /// <summary>
        /// Saves the current text box values into the session filter and sets Flag, so
        /// PositionFilterGVTreatments can restore them on a later first load. It then rebuilds
        /// CurrentViewList from the full list.
        /// </summary>
        private void FilterGVTreatments()
        {

            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).Flag = true;
            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).ThemeLabel = TxtFilterTheme.Text;
            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).TreatmentLabel = TxtFilterLabel.Text;
            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).DefaultViewLabel = TxtFilterDefaultView.Text;

            // FindAll returns a new list, so sorting the view later never reorders
            // Session["TreatmentList"].
            CurrentViewList = ((List<Objects.Commun.Treatment>)Session["TreatmentList"]).FindAll(PrdicateFilter);
            // Sorting happens before FillGVTreatments because SetNewIndexs looks up the selected
            // treatment's position in the sorted list.
            SortData();
            FillGVTreatments();
        }

        /// <summary>
        /// Keeps a treatment only when none of the three IsEquals checks returns true, one check
        /// per filter box and column.
        /// </summary>
        private bool PrdicateFilter(Objects.Commun.Treatment objtreat)
        {
            if (Objects.Commun.Commun.IsEquals(TxtFilterTheme, objtreat.ThemeLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterLabel, objtreat.TreatmentLabel))
                return false;
            if (Objects.Commun.Commun.IsEquals(TxtFilterDefaultView, objtreat.DefaultViewLabel))
                return false;
            return true;
        }

        /// <summary>
        /// Exports the whole CurrentViewList, not just the visible page, together with the three
        /// filter captions and values.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            List<Objects.Editions.EditionData> lstDatas = TreatmentsListEdition(CurrentViewList);
            List<Objects.Editions.EditionFilter> lstFilters = LstTreatmentsFilter();

            Objects.Editions.Edition.InitDataExport(GetTitle(), lstDatas, lstFilters, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            // Stores the grid control in session under "GridView" before the export option window
            // is opened.
            Session["GridView"] = GVTreatments;
            // With an empty view no window opens, and an alert is raised instead.
            if (lstDatas.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval(@"gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            else
                BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }

        /// <summary>
        /// Clears the user's temporary files before naming a new one. The name is the user name
        /// plus the page title text after the last colon and its following space. For example,
        /// "Module : Treatments" gives "user_Treatments". If the title has no colon, the substring
        /// starts at index 1.
        /// </summary>
        private string GetFileName()
        {
            Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }

        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/TreatmentsList.rpt");
        }

        /// <summary>
        /// Joins two looked-up labels with " : ". The second uses the key made of the TREATMENT
        /// constant plus "01".
        /// </summary>
        private string GetTitle()
        {
            string S_KeySimEdition = Objects.Commun.Commun.TREATMENT + "01";
            return BLL.CommunManager.ReferencesGetLabel("KeyCode", CodeModule, "MODULE", Profile.Culture)
                         + " : " + BLL.CommunManager.ReferencesGetLabel("KeyCode", S_KeySimEdition, "SIMEDITION", Profile.Culture);
        }

        /// <summary>
        /// Acts only when the click falls within the first 15 pixels on both axes of the image. The
        /// button's CommandArgument gives the row to select before the edit window opens.
        /// </summary>
        protected void Row_Editing(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Anthem.ImageButton ImgBtnEdit = (Anthem.ImageButton)sender;
            if (e.X < 15 && e.Y < 15 && ImgBtnEdit != null )
            {
                // InitializeSession must run first, because the URL reads
                // GVTreatments.SelectedDataKey, which is only set once the row is selected and the
                // grid is rebound.
                InitializeSession(Convert.ToInt32(ImgBtnEdit.CommandArgument));
                Anthem.Manager.AddScriptForClientSideEval(
                    @"gobjWin=window.open(""/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/TreatmentEdit.aspx?CodeTreat="
                    + GVTreatments.SelectedDataKey["TreatmentCode"].ToString()
                    + @""",'EditTreatment','left=300,top=150,width=325,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');");
            }
        }

        private List<Objects.Editions.EditionFilter> LstTreatmentsFilter()
        {
            List<Objects.Editions.EditionFilter> lstFilters = new List<Objects.Editions.EditionFilter>();
            lstFilters.Add(new Objects.Editions.EditionFilter(GVTreatments.Columns[2].HeaderText, TxtFilterLabel.Text));
            lstFilters.Add(new Objects.Editions.EditionFilter(GVTreatments.Columns[3].HeaderText, TxtFilterTheme.Text));
            lstFilters.Add(new Objects.Editions.EditionFilter(GVTreatments.Columns[4].HeaderText, TxtFilterDefaultView.Text));
            return lstFilters;
        }

        /// <summary>
        /// Maps each treatment to one EditionData row in list order, with label, theme and default
        /// view in fields 1 to 3 and the profile theme in field 10. An empty input gives an empty
        /// list.
        /// </summary>
        public List<Objects.Editions.EditionData> TreatmentsListEdition(List<Objects.Commun.Treatment> lstData)
        {
            List<Objects.Editions.EditionData> lstDatas = new List<Objects.Editions.EditionData>();
            foreach (Objects.Commun.Treatment objTreat in lstData)
            {
                Objects.Editions.EditionData objData = new Objects.Editions.EditionData();
                objData.DataField1 = objTreat.TreatmentLabel;
                objData.DataField2 = objTreat.ThemeLabel;
                objData.DataField3 = objTreat.DefaultViewLabel;
                objData.DataField10 = Profile.Theme;
                lstDatas.Add(objData);
            }
            return lstDatas;
        }

        /// <summary>
        /// Rebinds and restores the stored selection first, then applies the newly selected row
        /// index on the current page.
        /// </summary>
        protected void GVTreatments_SelectedIndexChanging(object sender, System.Web.UI.WebControls.GridViewSelectEventArgs e)
        {
            FillGVTreatments();
            InitializeSession(e.NewSelectedIndex);
        }

        /// <summary>
        /// Selects a row on the current page and stores the page and row indexes. An index past the
        /// bound rows falls back to 0, so 12 with 10 rows becomes 0.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= GVTreatments.Rows.Count)
                value = 0;

            GVTreatments.SelectedIndex = value;
            Session["TreatmentCurrentIndex"] = value;
            // A stored page index at or beyond PageCount is not applied. Instead the grid's
            // current page is written back to session. For example, stored page 3 with 2 pages
            // keeps PageIndex and saves it.
            if ((int)Session["TreatmentCurrentPageIndex"] < GVTreatments.PageCount)
                GVTreatments.PageIndex = (int)Session["TreatmentCurrentPageIndex"];
            else
                Session["TreatmentCurrentPageIndex"] = GVTreatments.PageIndex;

            // Rebinding is needed so SelectedDataKey reflects the new SelectedIndex and PageIndex
            // before the codes are read.
            BindData();

            // With no selected key, as on an empty grid, both codes are reset to empty, and
            // PrdicateKey then finds no match.
            if (GVTreatments.SelectedDataKey != null)
            {
                CodeTreat = GVTreatments.SelectedDataKey["TreatmentCode"].ToString();
                ThemeCode = GVTreatments.SelectedDataKey["ThemeCode"].ToString();
            }
            else
            {
                CodeTreat = "";
                ThemeCode = "";
            }
            FillLblCurrentItem();
        }

        private void InitializeSessionList()
        {
            if(CodeModule != null)
                Session["TreatmentList"] = BLL.CommunManager.TreatmentsList("ModuleCode", CodeModule, Profile.Culture);
        }

        /// <summary>
        /// Builds the HTML form of the filter summary. Labels are bolded in spans and user text is
        /// HTML-encoded. The PDF form below joins the same parts without markup or encoding.
        /// </summary>
        private string GetFilterLabel()
        {
            string S_Filter = "";
            string S_LblLabel = "<span style='color: #993333'><strong>" + Resources.Commun.LblLabel + "</strong></span>";
            string S_LblTheme = "<span style='color: #993333'><strong>" + Resources.Commun.LblTheme + "</strong></span>";
            string S_LblDefaultView = "<span style='color: #993333'><strong>" + Resources.Commun.LblDefaultView + "</strong></span>";
            S_Filter = S_LblLabel + " : " + HttpUtility.HtmlEncode(TxtFilterLabel.Text) + " "
                       + S_LblTheme + " : " + HttpUtility.HtmlEncode(TxtFilterTheme.Text) + " "
                       + S_LblDefaultView + " : " + HttpUtility.HtmlEncode(TxtFilterDefaultView.Text);
            return S_Filter;
        }

        private string GetFilterLabelForPDF()
        {
            string S_Filter = "";
            string S_LblLabel = Resources.Commun.LblLabel;
            string S_LblTheme = Resources.Commun.LblTheme;
            string S_LblDefaultView = Resources.Commun.LblDefaultView;
            S_Filter = S_LblLabel + " : " + TxtFilterLabel.Text + " "
                       + S_LblTheme + " : " + TxtFilterTheme.Text + " "
                       + S_LblDefaultView + " : " + TxtFilterDefaultView.Text;
            return S_Filter;
        }

        protected void MTreatments_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {
            switch (e.CommandName)
            {
                case "Edit":
                    // Opens the editor only when a row is selected and the view is not empty,
                    // which ensures SelectedDataKey can be read.
                    if (GVTreatments.SelectedIndex != -1 && CurrentViewList.Count != 0)
                    {
                        Response.Write(@"<body><script>gobjWin=window.open(""/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/TreatmentEdit.aspx?CodeTreat="
                            + GVTreatments.SelectedDataKey["TreatmentCode"].ToString()
                            + @""",'EditTreatment','left=300,top=150,width=325,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');  </script></body>");
                    }
                    break;
            }

        }
        #endregion


        #region Combination
        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            FilterGVTreatments();
        }

        /// <summary>
        /// Page moves change only the session page index. FillPageGrid then applies it through
        /// InitializeSession(0), which selects the first row of the new page.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["TreatmentCurrentPageIndex"] != 0)
            {
                Session["TreatmentCurrentPageIndex"] = (int)Session["TreatmentCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }

        protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // On the last page, which is PageCount - 1, the click does nothing.
            if ((int)Session["TreatmentCurrentPageIndex"] != GVTreatments.PageCount - 1)
            {
                Session["TreatmentCurrentPageIndex"] = (int)Session["TreatmentCurrentPageIndex"] + 1;
                FillPageGrid();
            }

        }

        protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            Session["TreatmentCurrentPageIndex"] = 0;
            FillPageGrid();
        }

        /// <summary>
        /// The previous-row and next-row buttons move within the current page only. The guards stop
        /// at the first row, and at -1 when nothing is selected.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (GVTreatments.SelectedIndex != 0 && GVTreatments.SelectedIndex != -1)
                InitializeSession(GVTreatments.SelectedIndex - 1);
        }

        protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // When the grid is empty, SelectedIndex -1 equals Rows.Count - 1, so nothing happens.
            if (GVTreatments.SelectedIndex != GVTreatments.Rows.Count - 1)
                InitializeSession(GVTreatments.SelectedIndex + 1);
        }

        protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if ((int)Session["TreatmentCurrentPageIndex"] != GVTreatments.PageCount - 1)
            {
                Session["TreatmentCurrentPageIndex"] = GVTreatments.PageCount - 1;
                FillPageGrid();
            }
        }

        /// <summary>
        /// Page labels are 1-based when rows exist: PageIndex 1 of 3 shows "Page : 2 / 3". An empty
        /// grid shows the raw index, such as "Page : 0 / 0".
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (GVTreatments.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVTreatments.PageIndex.ToString() + " / " + GVTreatments.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVTreatments.PageIndex + 1).ToString() + " / " + GVTreatments.PageCount.ToString();
            FillLblCurrentItem();
        }

        /// <summary>
        /// Binds the grid, recomputes the page and row of the previously selected treatment, and
        /// then reselects it. The selection therefore follows the treatment after a filter change
        /// instead of staying at a row number.
        /// </summary>
        public void FillGVTreatments()
        {
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["TreatmentCurrentIndex"]);
            Objects.Commun.Commun.ShowScroll(GVTreatments, Unit.Pixel(595), PnlFilter, TxtFilterDefaultView, Unit.Pixel(250), 22);
            FillLblCurrentItem();
        }

        private void FillLblCurrentItem()
        {
            // The item number turns the page-relative SelectedIndex into a position across the
            // whole view through GetIndex, plus 1 for display. The total is the full
            // CurrentViewList count, not the rows on the page.
            if (GVTreatments.Rows.Count > 0)

                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVTreatments, GVTreatments.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
            if (GVTreatments.Rows.Count == 0)
                LblStatus.Text = " Page : " + GVTreatments.PageIndex.ToString() + " / " + GVTreatments.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVTreatments.PageIndex + 1).ToString() + " / " + GVTreatments.PageCount.ToString();
        }

        /// <summary>
        /// A treatment matches only when both its treatment code and its theme code equal the
        /// stored selection.
        /// </summary>
        private bool PrdicateKey(Objects.Commun.Treatment objTreatment)
        {
            if (objTreatment.TreatmentCode == CodeTreat && objTreatment.ThemeCode == ThemeCode)
                return true;
            return false;
        }

        /// <summary>
        /// Turns the selected treatment's position in the whole view into a page and a row. For
        /// example, index 23 with PageSize 10 gives row 3 on page 2. When the treatment is no
        /// longer in the view, the old session indexes are kept.
        /// </summary>
        public void SetNewIndexs()
        {
            int I_Index = CurrentViewList.FindIndex(PrdicateKey);
            if (I_Index != -1)
            {
                Session["TreatmentCurrentIndex"] = I_Index % GVTreatments.PageSize;
                Session["TreatmentCurrentPageIndex"] = I_Index / GVTreatments.PageSize;
            }
        }

        private void SortData()
        {
            // Sorts in place using the direction and column stored in the session filter object,
            // so the order persists across filtering.
            CurrentViewList.Sort(new Objects.Commun.TreatmentCollection(((Objects.Commun.Treatment)Session["TreatmentFilter"]).SortDirection, ((Objects.Commun.Treatment)Session["TreatmentFilter"]).SortColumn));
        }

        protected void GVTreatments_Sorting(object sender, System.Web.UI.WebControls.GridViewSortEventArgs e)
        {

            // Each header click flips the stored direction, whichever column is clicked. Ascending
            // becomes Descending, and any other value, including an unset one, becomes Ascending.
            if (((Objects.Commun.Treatment)Session["TreatmentFilter"]).SortDirection == SortDirection.Ascending.ToString())
                ((Objects.Commun.Treatment)Session["TreatmentFilter"]).SortDirection = SortDirection.Descending.ToString();
            else
                ((Objects.Commun.Treatment)Session["TreatmentFilter"]).SortDirection = SortDirection.Ascending.ToString();

            ((Objects.Commun.Treatment)Session["TreatmentFilter"]).SortColumn = e.SortExpression;

            // After sorting, the grid is rebound and the selected treatment's new page and row are
            // looked up, so the selection follows it to its sorted position.
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["TreatmentCurrentIndex"]);
        }
        #endregion
    }
}
