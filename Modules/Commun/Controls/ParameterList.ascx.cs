/*
 * Shows the full list of settings in a paged, sortable grid that the user can filter by code,
 * value and comment, step through row by row, open for editing in a popup, and export. All state
 * lives in the session: "ParameterList" holds every setting, "ParameterCurrentViewList" the
 * filtered and sorted subset bound to the grid, "ParameterFilter" a Setting object carrying the
 * filter texts and sort settings, and "ParameterCurrentIndex", "ParameterCurrentPageIndex" and
 * "ParameterSelectedKey" the current row, page and selected code. Filtering and sorting rebuild
 * the view list, rebind it, work out the row and page from the selected code, then reselect that
 * row through InitializeSession. The control expects "ParameterFilter", "ParameterCurrentIndex"
 * and "ParameterCurrentPageIndex" to be in the session already, and it passes the selected code to
 * other web parts through its connection provider.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;


namespace Modules.Commun.Controls
{
public partial class Modules_Commun_Controls_ParameterList : System.Web.UI.UserControl, Objects.Commun.IPartageCodeParam
{
        /// <summary>
        /// Controls declared in the markup: the filter boxes and buttons, the navigation and export
        /// buttons, the status labels, the context menu and the grid.
        /// </summary>
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnDebut;
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        protected global::Anthem.ImageButton ImgBtnPrés;
        protected global::Anthem.ImageButton ImgBtnSuiv;
        protected global::Anthem.ImageButton ImgBtnNextPage;
        protected global::Anthem.ImageButton ImgBtnFin;
        protected global::Anthem.Label LblStatus;
        protected global::Anthem.Label LblSeparator;
        protected global::Anthem.Label LblNbrItem;
        protected global::skmMenu.Menu MParameters;
        protected global::Anthem.Panel PanelGVUsersMenu;
        protected global::AnthemExtensions.FilterTextBox TxtFilterCode;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterValue;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.FilterTextBox TxtFilterComment;
        protected global::Anthem.ImageButton ImgBtnFilter3;
        protected global::Anthem.Panel PnlFilter;
        protected global::AnthemExtensions.GridView GVParameters;
    //*****************************  PROPERTIES  *****************************
    #region "Properties"
    protected ProfileCommon Profile
    {
        get
        {
            return (ProfileCommon)Context.Profile;
        }
    }

    protected ASP.global_asax ApplicationInstance
    {
        get
        {
            return (ASP.global_asax)this.Context.ApplicationInstance;
        }
    }

    /// <summary>
    /// The filtered and sorted list the grid shows. It is kept in the session so paging, sorting
    /// and export on later postbacks use the same rows. If the session has no list, an empty one is
    /// stored first, so the getter never returns null.
    /// </summary>
    public List<Objects.Commun.Setting> CurrentViewList
    {
        get
        {
            if (Session["ParameterCurrentViewList"] != null)
            {
                return (List<Objects.Commun.Setting>)Session["ParameterCurrentViewList"];
            }
            else
            {
                Session["ParameterCurrentViewList"] = new List<Objects.Commun.Setting>();
                return (List<Objects.Commun.Setting>)Session["ParameterCurrentViewList"];
            }
        }
        set { Session["ParameterCurrentViewList"] = value; }
    }

    /// <summary>
    /// Code of the selected setting, stored in the session so the edit popup and connected web
    /// parts can read it. It is an empty string when nothing is selected.
    /// </summary>
    public string Code
    {
        get
        {
            if (Session["ParameterSelectedKey"] != null)
            {
                return Session["ParameterSelectedKey"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["ParameterSelectedKey"] = value;
        }
    }

    #endregion
    //**************************  EVENTS *****************************
    #region "Events"
    protected void Page_Load(object sender, EventArgs e)
    {

        // Hover effects are added on every request, postbacks included. The rest runs only on the
        // first load.
        AddSabierToControls();

        if (!IsPostBack)
        {
            // The order matters: the full list must be loaded before filtering, the page size must
            // be set before SetNewIndexs divides by it, and the filter boxes must be filled from
            // the session before FilterGVParameters reads them back.
            InitializeSessionList();
            GVParameters.PageSize = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
            PositionFilterGVParameters();
            FilterGVParameters();
            FillMenu();
            Objects.Commun.Commun.AuthorizationMenuContextuel(MParameters, 1, Objects.Commun.Commun.PARAMTRAIT, Page.User.Identity.Name, Profile.Culture);
            InitializeGlobalisation();
        }

    }
    #endregion
    //************************* METHODS *****************************
    #region "Methods"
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
    /// Binds the current view list and flags the grid for refresh after an Anthem callback, so
    /// partial updates redraw it.
    /// </summary>
    private void BindData()
    {
        GVParameters.DataSource = CurrentViewList;
        GVParameters.DataBind();
        GVParameters.UpdateAfterCallBack = true;
    }
   
    /// <summary>
    /// Web parts connection provider. It returns the control itself, so a consumer reads the Code
    /// property on each request.
    /// </summary>
    [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
    public Objects.Commun.IPartageCodeParam PartageCodeParam()
    {
        return this;
    }

    private void FillMenu()
    {
        Objects.Commun.Commun.SetStyleMnuCmdLeft(MParameters);
        // The first menu item has no text and shows only a dropdown image. The Edit command is its
        // only sub-item, and MParameters_MenuItemClick handles it by its command name "Edit".
        MParameters.Items.Add(Objects.Commun.Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
        MParameters.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
    }

    private void InitializeGlobalisation()
    {
        ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;

        GVParameters.Columns[1].HeaderText = Resources.Commun.LblCode;
        GVParameters.Columns[2].HeaderText = Resources.Commun.LblValue;
        GVParameters.Columns[3].HeaderText = Resources.Commun.LblComment;

        ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
        ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
        ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
        ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
        ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
        ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

        // The edit column starts hidden and is shown only if the user holds an authorization whose
        // code is "UPDATE" for this treatment. The grid is then bound again so the change in
        // visibility takes effect.
        GVParameters.Columns[0].Visible = false;
        List<Objects.Users.TreatmentAuthorization> lstTreatmentAuthorization = new List<Objects.Users.TreatmentAuthorization>();
        lstTreatmentAuthorization = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.PARAMTRAIT, Profile.Culture);

        foreach (Objects.Users.TreatmentAuthorization objTreatmentAuthorization in lstTreatmentAuthorization)
        {
            if (objTreatmentAuthorization.AuthorizationCode == "UPDATE")
            {
                GVParameters.Columns[0].Visible = true;
            }
        }
        GVParameters.DataBind();
        
    }

   

    /// <summary>
    /// Fills the filter boxes with the filter saved in the session when its Flag is set, and clears
    /// them otherwise. This keeps the user's last filter when the control loads again in the same
    /// session.
    /// </summary>
    private void PositionFilterGVParameters()
    {
        if (((Objects.Commun.Setting)Session["ParameterFilter"]).Flag)
        {
            TxtFilterCode.Text = ((Objects.Commun.Setting)Session["ParameterFilter"]).Code;
            TxtFilterValue.Text = ((Objects.Commun.Setting)Session["ParameterFilter"]).Value;
            TxtFilterComment.Text = ((Objects.Commun.Setting)Session["ParameterFilter"]).Comment;
        }
        else
        {
            TxtFilterCode.Text = "";
            TxtFilterValue.Text = "";
            TxtFilterComment.Text = "";
        }
    }

    /// <summary>
    /// Saves the current box texts in the session filter and sets its Flag. It then rebuilds the
    /// view list from the full list, sorts it with the saved sort settings and refreshes the grid
    /// and selection.
    /// </summary>
    private void FilterGVParameters()
    {
        ((Objects.Commun.Setting)Session["ParameterFilter"]).Flag = true;
        ((Objects.Commun.Setting)Session["ParameterFilter"]).Code = TxtFilterCode.Text;
        ((Objects.Commun.Setting)Session["ParameterFilter"]).Value = TxtFilterValue.Text;
        ((Objects.Commun.Setting)Session["ParameterFilter"]).Comment = TxtFilterComment.Text;
        CurrentViewList = ((List<Objects.Commun.Setting>)Session["ParameterList"]).FindAll(PrdicateFilter);           
        
        SortData();
        FillGVParameters();
    }

    /// <summary>
    /// Keeps a setting only if none of the three IsEquals checks returns true for its box and
    /// field. One such result on code, value or comment is enough to drop the item.
    /// </summary>
    private bool PrdicateFilter(Objects.Commun.Setting objparam)
    {
        if (Objects.Commun.Commun.IsEquals(TxtFilterCode, objparam.Code))
        {
            return false;
        }
        if (Objects.Commun.Commun.IsEquals(TxtFilterValue, objparam.Value))
        {
            return false;
        }
        if (Objects.Commun.Commun.IsEquals(TxtFilterComment, objparam.Comment))
        {
            return false;
        }
        return true;
    }

    /// <summary>
    /// Runs for each bound row. It adds the edit tooltip, the hover attributes for the user's theme
    /// and the arguments for the row's images. Row_Editing uses those arguments as the row index.
    /// </summary>
    protected void GVParameters_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        Objects.Commun.Commun.AddToolTipToRow(e, 0, 0, Resources.Commun.MnuEdit, "");
        Objects.Commun.Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
        Objects.Commun.Commun.AddImagesArguments(e);
    }

    
   
    /// <summary>
    /// Pairs each column header with its filter text so the export can show the filter that was
    /// used. The headers come from InitializeGlobalisation, so they are in the user's language.
    /// </summary>
    private List<Objects.Editions.EditionFilter> LstParamsFilter()
    {
        List<Objects.Editions.EditionFilter> lstFilter = new List<Objects.Editions.EditionFilter>();
        lstFilter.Add(new Objects.Editions.EditionFilter(GVParameters.Columns[1].HeaderText, TxtFilterCode.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVParameters.Columns[2].HeaderText, TxtFilterValue.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVParameters.Columns[3].HeaderText, TxtFilterComment.Text));
        return lstFilter;
    }

    /// <summary>
    /// Copies each setting into a generic export record: code, value and comment go into fields 1
    /// to 3, and the user's theme goes into field 10.
    /// </summary>
    public List<Objects.Editions.EditionData> ParamsListEdition(List<Objects.Commun.Setting> lstData)
    {
        List<Objects.Editions.EditionData> lstParams = new List<Objects.Editions.EditionData>();
        Objects.Editions.EditionData objData;
        foreach (Objects.Commun.Setting objParams in lstData)
        {
            objData = new Objects.Editions.EditionData();
            objData.DataField1 = objParams.Code;
            objData.DataField2 = objParams.Value;
            objData.DataField3 = objParams.Comment;
            objData.DataField10 = Profile.Theme;
            lstParams.Add(objData);
        }

        return lstParams;
    }
    /// <summary>
    /// Exports the filtered view, not the full list. The export data and the grid are stored before
    /// the empty check. The options popup opens only when there is at least one row; with none, the
    /// user gets an alert instead.
    /// </summary>
    protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        List<Objects.Editions.EditionData> lstData = ParamsListEdition(CurrentViewList);
        List<Objects.Editions.EditionFilter> lstFilter = LstParamsFilter();
        Objects.Editions.Edition.InitDataExport(GetTitle(),
                                                lstData,
                                                lstFilter,
                                                GetPath(),
                                                GetFilterLabel(),
                                                GetFilterLabelForPDF(),
                                                GetFileName());

        Session["GridView"] = GVParameters;
        if (lstData.Count == 0)
        {
            BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
            return;
        }
        Anthem.Manager.AddScriptForClientSideEval(
                                        string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString()
                                                                            + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
    }

    /// <summary>
    /// Clears the user's temporary files, then builds the name from the user name and the part of
    /// the page title after the last colon and the space that follows it. For example, user "jdoe"
    /// and title "Admin : Parameters" give LastIndexOf 6, so the substring starts at 8, and the
    /// name is "jdoe_Parameters".
    /// </summary>
    private string GetFileName()
    {
        Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
        return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
    }

    private string GetPath()
    {
        return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Commun/ParametersList.rpt");
    }
    private string GetTitle()
    {
        // The report title is a reference label whose key is the treatment code followed by "01",
        // read in the user's culture.
        string refTitle = Objects.Commun.Commun.PARAMTRAIT + "01";
        return BLL.CommunManager.ReferencesGetLabel("KeyCode", refTitle, "SIMEDITION", Profile.Culture);
    }
    /// <summary>
    /// Selects a row on the current page and records the selection. An index at or beyond the row
    /// count falls back to row 0; for example, index 12 on a page of 10 rows selects row 0. The
    /// saved page index is applied only if it is below the page count; otherwise the saved value is
    /// reset to the grid's current page. After rebinding, Code takes the selected row's key, or
    /// becomes empty when no row is selected.
    /// </summary>
    private void InitializeSession(int value)
    {
        if (value >= GVParameters.Rows.Count)
        {
            value = 0;
        }
        GVParameters.SelectedIndex = value;

        Session["ParameterCurrentIndex"] = value;

        if ((int)Session["ParameterCurrentPageIndex"] < GVParameters.PageCount)
        {
            GVParameters.PageIndex = (int)Session["ParameterCurrentPageIndex"];
        }
        else
        {
            Session["ParameterCurrentPageIndex"] = GVParameters.PageIndex;
        }
        BindData();
        if (GVParameters.SelectedDataKey != null)
        {
            Code = GVParameters.SelectedDataKey["Code"].ToString();
        }
        else
        {
            Code = "";
        }

        FillLblCurrentItem();
    }

    /// <summary>
    /// Loads every setting once per first page load. Filters always work on this session copy, not
    /// on a new query.
    /// </summary>
    private void InitializeSessionList()
    {
        Session["ParameterList"] = BLL.CommunManager.ParametersList("All"); 

    }

    /// <summary>
    /// Builds the filter summary for the HTML export, with each label in bold colored HTML. An
    /// empty box is shown as the "all" text, so the summary never shows a blank value.
    /// </summary>
    private string GetFilterLabel()
    {
        string strFilterLabel = "";
        string strTxtCode = TxtFilterCode.Text;
        string strTxtValue = TxtFilterValue.Text;
        string strTxtComment = TxtFilterComment.Text;

        if (TxtFilterCode.Text.Equals(""))
        {
            strTxtCode = Resources.Commun.FilterAll;
        }
        if (TxtFilterValue.Text.Equals(""))
        {
            strTxtValue = Resources.Commun.FilterAll;
        }
        if (TxtFilterComment.Text.Equals(""))
        {
            strTxtComment = Resources.Commun.FilterAll;
        }
        
        string strTxtLiCode = "<span style='color: #993333'><strong>" + Resources.Commun.LblCode + "</strong></span>";
        string strTxtLiValue = "<span style='color: #993333'><strong>" + Resources.Commun.LblValue + "</strong></span>";
        string strTxtLiComment = "<span style='color: #993333'><strong>" + Resources.Commun.LblComment + "</strong></span>";
        
        strFilterLabel = strTxtLiCode + " : " + strTxtCode + " " + strTxtLiValue + " : " + strTxtValue + " " + strTxtLiComment + " : " + strTxtComment;
        
        return strFilterLabel;
    }

    /// <summary>
    /// Same summary as GetFilterLabel but without HTML markup, for the PDF output.
    /// </summary>
    private string GetFilterLabelForPDF()
    {
        string strFilterLabel = "";
        string strTxtCode = TxtFilterCode.Text;
        string strTxtValue = TxtFilterValue.Text;
        string strTxtComment = TxtFilterComment.Text;

        if (TxtFilterCode.Text.Equals(""))
        {
            strTxtCode = Resources.Commun.FilterAll;
        }
        if (TxtFilterValue.Text.Equals(""))
        {
            strTxtValue = Resources.Commun.FilterAll;
        }
        if (TxtFilterComment.Text.Equals(""))
        {
            strTxtComment = Resources.Commun.FilterAll;
        }
       
        string strTxtLiCode = Resources.Commun.LblCode;
        string strTxtLiValue = Resources.Commun.LblValue;
        string strTxtLiComment =Resources.Commun.LblComment;
        
        strFilterLabel = strTxtLiCode + " : " + strTxtCode + " " + strTxtLiValue + " : " + strTxtValue + " " + strTxtLiComment + " : " + strTxtComment;
        
        return strFilterLabel;
    }

    protected void MParameters_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
    {
        
        switch (e.CommandName)
        {
            case "Edit":
                // The editor opens only when a row is selected and the view is not empty. It is
                // opened by a script written directly into the response, because this handler is a
                // regular menu postback.
                if (GVParameters.SelectedIndex != -1 && CurrentViewList.Count != 0)
                {
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ParameterEdit.aspx\",'EditReference','left=300,top=150,width=325,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                }
                break;
        }
    }
    /// <summary>
    /// Opens the editor only when the click falls within the top-left 15 by 15 pixels of the row
    /// image. The image's CommandArgument holds the row index, which is selected before the popup
    /// opens so that Code points to that row.
    /// </summary>
    protected void Row_Editing(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        Anthem.ImageButton img = (Anthem.ImageButton)sender;
        if (e.X < 15 && e.Y < 15 && img != null)
        {
            InitializeSession(Convert.ToInt32(img.CommandArgument));
            Anthem.Manager.AddScriptForClientSideEval(
                         string.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Commun/WebUI/ParameterEdit.aspx\",'EditReference','left=300,top=150,width=325,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
    }
    #region "FilterValue"

    /// <summary>
    /// Grid selection goes through InitializeSession so that the session index and Code stay in
    /// step with the grid.
    /// </summary>
    protected void GVParameters_SelectedIndexChanging1(object sender, GridViewSelectEventArgs e)
    {
        InitializeSession(e.NewSelectedIndex);
    }

    protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        FilterGVParameters();
    }

    #endregion
    #region "BoutonNavigationPage"
    /// <summary>
    /// Page buttons change only the saved page index. FillPageGrid then applies it and selects the
    /// first row of the new page.
    /// </summary>
    protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if ((int)Session["ParameterCurrentPageIndex"] != 0)
        {
            Session["ParameterCurrentPageIndex"] = (int)Session["ParameterCurrentPageIndex"] - 1;
            FillPageGrid();
        }
    }

    protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        // Moves forward unless already on the last page. For example, with 5 pages the index stops
        // at 4.
        if ((int)Session["ParameterCurrentPageIndex"] != GVParameters.PageCount - 1)
        {
            Session["ParameterCurrentPageIndex"] = (int)Session["ParameterCurrentPageIndex"] + 1;
            FillPageGrid();
        }
    }

    protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        Session["ParameterCurrentPageIndex"] = 0;
        FillPageGrid();
    }

    /// <summary>
    /// Moves up one row within the current page. Nothing happens on the first row or when there is
    /// no selection.
    /// </summary>
    protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if (GVParameters.SelectedIndex != 0 && GVParameters.SelectedIndex != -1)
        {
            InitializeSession(GVParameters.SelectedIndex - 1);
        }

    }

    /// <summary>
    /// Moves down one row within the current page, unless the last row is selected. With no
    /// selection (-1) this selects row 0.
    /// </summary>
    protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if (GVParameters.SelectedIndex != GVParameters.Rows.Count - 1)
        {
            InitializeSession(GVParameters.SelectedIndex + 1);
        }
    }

    protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if ((int)Session["ParameterCurrentPageIndex"] != GVParameters.PageCount - 1)
        {
            Session["ParameterCurrentPageIndex"] = GVParameters.PageCount - 1;
            FillPageGrid();
        }
    }
    #endregion
    /// <summary>
    /// Selects row 0 of the saved page, then updates the page label. With no rows the raw page
    /// index is shown; otherwise it is shown 1-based, so page index 2 of 5 reads "Page : 3 / 5".
    /// </summary>
    private void FillPageGrid()
    {
        InitializeSession(0);
    
        if (GVParameters.Rows.Count == 0)
        {
            LblStatus.Text = " Page : " + GVParameters.PageIndex.ToString() + " / " + GVParameters.PageCount.ToString();
        }
        else
        {
            LblStatus.Text = " Page : " + (GVParameters.PageIndex + 1).ToString() + " / " + GVParameters.PageCount.ToString();
        }
        FillLblCurrentItem();
    }

    /// <summary>
    /// Binds once so the grid knows its page size and page count, works out where the selected code
    /// now falls, then selects it. ShowScroll then adjusts the layout with fixed sizes.
    /// </summary>
    private void FillGVParameters()
    {

        BindData();
        SetNewIndexs();
        InitializeSession((int)Session["ParameterCurrentIndex"]);
        
        Objects.Commun.Commun.ShowScroll(GVParameters, Unit.Pixel(797), PnlFilter, TxtFilterComment, Unit.Pixel(319), 18);
        FillLblCurrentItem();
    }

    /// <summary>
    /// The item counter shows the selected row's position in the whole view, through GetIndex,
    /// against the view list count. It shows "0 / 0" when the page has no rows.
    /// </summary>
    private void FillLblCurrentItem()
    {
        if (GVParameters.Rows.Count > 0)
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem +" "+
                              (Objects.Commun.Commun.GetIndex(GVParameters, GVParameters.SelectedIndex) + 1) + 
                              " / " + CurrentViewList.Count;
        }
        else
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 "; ;
        }
        if (GVParameters.Rows.Count == 0)
        {
            LblStatus.Text = " Page : " + GVParameters.PageIndex.ToString() + " / " + GVParameters.PageCount.ToString();
        }
        else
        {
            LblStatus.Text = " Page : " + (GVParameters.PageIndex + 1).ToString() + " / " + GVParameters.PageCount.ToString();
        }            
    }

    /// <summary>
    /// Matches the setting whose code equals the selected Code. SetNewIndexs uses it to find that
    /// setting again after filtering or sorting.
    /// </summary>
    private bool PrdicateKey(Objects.Commun.Setting objSetting)
    {
        if (objSetting.Code == Code)
        {
            return true;
        }        
        return false;
    }

    /// <summary>
    /// Turns the selected setting's position in the view list into a row and page. With a page size
    /// of 10, position 23 gives row 3 on page 2. If the code is no longer in the view, the saved
    /// indices are left as they were.
    /// </summary>
    public void SetNewIndexs()
    {
        int index = CurrentViewList.FindIndex(PrdicateKey);
        if (index != -1)
        {
            Session["ParameterCurrentIndex"] = index % GVParameters.PageSize;
            Session["ParameterCurrentPageIndex"] = index / GVParameters.PageSize;
        }
    }

    /// <summary>
    /// Sorts the view list in place with the comparer built from the sort direction and column
    /// saved in the session filter.
    /// </summary>
    private void SortData()
    {
        CurrentViewList.Sort(new Objects.Commun.SettingCollection(((Objects.Commun.Setting)Session["ParameterFilter"]).SortDirection, 
                                                                   ((Objects.Commun.Setting)Session["ParameterFilter"]).SortColumn));
    }

    /// <summary>
    /// Each click flips the saved direction, whatever column was clicked: ascending becomes
    /// descending, and any other value becomes ascending. The list is then sorted and rebound, and
    /// the selected code's new position is found and selected again, so the same setting stays
    /// selected.
    /// </summary>
    protected void GVParameters_Sorting(object sender, GridViewSortEventArgs e)
    {
        if (((Objects.Commun.Setting)Session["ParameterFilter"]).SortDirection == SortDirection.Ascending.ToString())
        {
            ((Objects.Commun.Setting)Session["ParameterFilter"]).SortDirection = SortDirection.Descending.ToString();
        }
        else
        {
            ((Objects.Commun.Setting)Session["ParameterFilter"]).SortDirection = SortDirection.Ascending.ToString();
        }

        ((Objects.Commun.Setting)Session["ParameterFilter"]).SortColumn = e.SortExpression;
        SortData();
        BindData();
        SetNewIndexs();
        InitializeSession((int)Session["ParameterCurrentIndex"]);


    }

    #endregion

}
}
