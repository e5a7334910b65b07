/*
 * Shows the intervening records held in session in a grid that can be paged, sorted and filtered,
 * with a context menu and row buttons that open pop-up windows to create, edit, delete, or edit
 * addresses or workplaces, plus an export that feeds a report. On first load the full list is
 * fetched into Session["InterveningList"], and the saved filter in Session["InterveningFilter"] is
 * copied into the filter boxes. FilterGVIntervening then builds the filtered, sorted
 * CurrentViewList that the grid binds to. Selection lives in session: InitializeSession places the
 * grid on a row and page, then copies that row's keys into SelectedKey, Name, FirstName and
 * FunctionCode, which the menu, delete and edit paths read later. Session["InterveningFilter"],
 * Session["InterveningCurrentIndex"] and Session["InterveningCurrentPageIndex"] are read with
 * casts and no null check, so they must already hold values when these paths run.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Anthem;
using Objects.Commun;
using BLL;

using skmMenu;

namespace Modules.Commun.Controls
{
public partial class Modules_Parameters_Controls_InterveningList : System.Web.UI.UserControl, IPartageInterveningCode
{
        /// <summary>
        /// Typed view of the current user's profile; its Culture and Theme are passed to the
        /// business layer, the menu authorization and the row styling.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        /// <summary>
        /// Controls of the markup: navigation and export buttons, status labels, the context menu,
        /// one filter text box with an image button per filterable column, the filter panel and the
        /// grid.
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
        protected global::skmMenu.Menu MIntervening;
        protected global::Anthem.Panel PanelMenu;
        protected global::AnthemExtensions.FilterTextBox TxtFilterName;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterFirstName;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.FilterTextBox TxtFilterFunction;
        protected global::Anthem.ImageButton ImgBtnFilter3;
        protected global::AnthemExtensions.FilterTextBox TxtFilterSpeciality;
        protected global::Anthem.ImageButton ImgBtnFilter4;
        protected global::AnthemExtensions.FilterTextBox TxtFilterPhone;
        protected global::Anthem.ImageButton ImgBtnFilter5;
        protected global::AnthemExtensions.FilterTextBox TxtFilterType;
        protected global::Anthem.ImageButton ImgBtnFilter6;
        protected global::AnthemExtensions.FilterTextBox TxtFilterConfidentInfo;
        protected global::Anthem.ImageButton ImgBtnFilter7;
        protected global::AnthemExtensions.FilterTextBox TxtFilterGeographicalSector;
        protected global::Anthem.ImageButton ImgBtnFilter9;
        protected global::AnthemExtensions.FilterTextBox TxtFilterAddress;
        protected global::Anthem.ImageButton ImgBtnFilter8;
        protected global::Anthem.Panel PnlFilter;
        protected global::AnthemExtensions.GridView GVIntervening;
    #region record current

    /// <summary>
    /// Function code of the selected row, kept in session across requests; it reads as an empty
    /// string when unset, and the WorkPlace menu entry compares it with "01".
    /// </summary>
    private string FunctionCode
    {
        get
        {
            if ((Session["C_FunctionCode"] != null))
                return Session["C_FunctionCode"].ToString();
            else
                return "";
        }
        set
        {
            Session["C_FunctionCode"] = value;
        }
    }
    /// <summary>
    /// Filtered and sorted list that the grid binds to and the export reads. The getter stores a
    /// new empty list on first access, so callers never get null. Because the getter returns the
    /// session object itself, Sort and indexing act on the stored list.
    /// </summary>
    private List<Intervening> CurrentViewList
    {
        get
        {
            if ((Session["InterveningCurrentViewList"] != null))
                return (List<Intervening>)(Session["InterveningCurrentViewList"]);
            else
            {
                Session["InterveningCurrentViewList"] = new List<Intervening>();
                return (List<Intervening>)(Session["InterveningCurrentViewList"]);
            }
        }
        set
        {
            Session["InterveningCurrentViewList"] = value;
        }
    }
    /// <summary>
    /// Key of the selected record, or an empty string when nothing is selected; it is used in the
    /// edit, address and workplace URLs and by the delete calls.
    /// </summary>
    public string SelectedKey
    {
        get
        {
            if ((Session["InterveningSelectedKey"] != null))
                return Session["InterveningSelectedKey"].ToString();
            else
                return "";
        }
        set
        {
            Session["InterveningSelectedKey"] = value;
        }
    }
    /// <summary>
    /// Name of the selected row; together with FirstName it fills the "#1" slot of the delete
    /// confirmation as Name + " " + FirstName.
    /// </summary>
    private string Name
    {
        get
        {
            if ((Session["C_Name"] != null))
                return Session["C_Name"].ToString();
            else
                return "";
        }
        set
        {
            Session["C_Name"] = value;
        }
    }
    private string FirstName
    {
        get
        {
            if ((Session["C_FirstName"] != null))
                return Session["C_FirstName"].ToString();
            else
                return "";
        }
        set
        {
            Session["C_FirstName"] = value;
        }
    }

    #endregion

    #region page events

    /// <summary>
    /// Button setup runs on every request; the rest runs only on the first load, because the lists,
    /// filter and menu then live in session or view state.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        AddSabierToControls();

        if (!IsPostBack)
        {
            InitializeSessionList();
            // The page size comes from the "Code"/"03" parameter. It is set before filtering
            // because SetNewIndexs splits a list position into a row and a page using PageSize.
            GVIntervening.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
            // The boxes are restored from the saved filter first, so FilterGVIntervening reads the
            // same values back and the previous filter is reapplied.
            PositionFilterGVIntervening();
            FilterGVIntervening();
            FillMenu();
            //add AUTHORIZATION
            Objects.Commun.Commun.AuthorizationMenuContextuel(MIntervening, 6, Objects.Commun.Commun.INTERVENINGTREAT, Page.User.Identity.Name, Profile.Culture);

            // Runs last: it sets the headers and the edit/delete column visibility, then rebinds
            // the grid so they take effect.
            InitializeGlobalisation();
        }
    }

    /// <summary>
    /// Applies AddSurvol to each filter, export and navigation button; this runs on every request,
    /// postbacks included.
    /// </summary>
    private void AddSabierToControls()
    {
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter5);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter6);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter7);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter8);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter9);
        Objects.Commun.Commun.AddSurvol(ImgBtnExport);
        Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
        Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
        Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
        Objects.Commun.Commun.AddSurvol(ImgBtnFin);
        Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
        Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
    }

    /// <summary>
    /// Binds the grid to CurrentViewList. UpdateAfterCallBack asks Anthem to send the re-rendered
    /// grid back in the callback response.
    /// </summary>
    private void BindData()
    {
        GVIntervening.DataSource = CurrentViewList;
        GVIntervening.DataBind();
        GVIntervening.UpdateAfterCallBack = true;
    }

    #endregion

    #region evènements

    /// <summary>
    /// Web part connection provider named "FournisseurConsommateur"; it hands this control itself
    /// to consumers through the IPartageInterveningCode interface.
    /// </summary>
    [System.Web.UI.WebControls.WebParts.ConnectionProvider("FournisseurConsommateur")]
    public IPartageInterveningCode IPartageInterveningCode()
    {
        return this;
    }

    #endregion

    #region Methodes

    /// <summary>
    /// Builds one root item showing an image from under Session["SitePath"], which must be set. The
    /// five sub-items carry the command names New, Edit, Delete, Adr and WorkPlace that
    /// MIntervening_MenuItemClick switches on.
    /// </summary>
    private void FillMenu()
    {
        Objects.Commun.Commun.SetStyleMnuCmdLeft(MIntervening);

        MIntervening.Items.Add(Objects.Commun.Commun.AddMenuItem("","","/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

        MIntervening.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
        MIntervening.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
        MIntervening.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
        MIntervening.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuAddress, "Adr"));
        MIntervening.Items[0].SubItems.Add(Objects.Commun.Commun.AddMenuItem(Resources.Commun.MnuDoctorWorkPlace, "WorkPlace"));
    }

    /// <summary>
    /// Localizes tooltips and the headers of columns 3 to 11, so the grid's columns must keep this
    /// order. Columns 0 and 1 start hidden and are shown only for users who hold the "UPDATE"
    /// authorization.
    /// </summary>
    private void InitializeGlobalisation()
    {
        ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter6.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter7.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter8.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter9.ToolTip = Resources.Commun.LblFilter;

        GVIntervening.Columns[3].HeaderText = Resources.Commun.LblName;
        GVIntervening.Columns[4].HeaderText = Resources.Commun.LblFirstName;
        GVIntervening.Columns[5].HeaderText = Resources.Commun.LblFunction;
        GVIntervening.Columns[6].HeaderText = Resources.Commun.LblSpeciality;
        GVIntervening.Columns[7].HeaderText = Resources.Commun.LblPhone;
        GVIntervening.Columns[8].HeaderText = Resources.Commun.LblType;
        GVIntervening.Columns[9].HeaderText = Resources.Commun.LblConfidentInfo;
        GVIntervening.Columns[10].HeaderText = Resources.Commun.LblGeographicalSector;
        GVIntervening.Columns[11].HeaderText = Resources.Commun.LblAddress;

        ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
        ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
        ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
        ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
        ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
        ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

        GVIntervening.Columns[0].Visible = false;
        GVIntervening.Columns[1].Visible = false;
        //add AUTHORIZATION
        List<Objects.Users.TreatmentAuthorization> lst = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Objects.Commun.Commun.INTERVENINGTREAT, Profile.Culture);
        // Any single "UPDATE" entry in the list is enough to show both column 0 and column 1;
        // these are the columns RowDataBound tags with the edit and delete tooltips.
        foreach (Objects.Users.TreatmentAuthorization tre in lst)
        {
            if (tre.AuthorizationCode == "UPDATE")
            {
                GVIntervening.Columns[0].Visible = true;
                GVIntervening.Columns[1].Visible = true;
            }
        }

        // Rebinds so that the new headers and column visibility are applied to the rendered grid.
        GVIntervening.DataBind();
    }

    /// <summary>
    /// show or hide the column and the filter textBox TxtFilterConfidentInfo
    /// if the currentUser has the right to see the confidentialfield
    /// </summary>
    private void ShowConfidentialInformation()
    {
        // The grid and filter panel start at 2148 px wide. Users whose AccesCode is not "1" lose
        // column 9, the confidential filter box and ImgBtnFilter6, and both widths shrink by 195
        // px.
        Objects.Users.User usr = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
        GVIntervening.Width = Unit.Pixel(2148);
        PnlFilter.Width = Unit.Pixel(2148);
        if (usr.AccesCode == "1")
        {
            GVIntervening.Columns[9].Visible = true;
            TxtFilterConfidentInfo.Visible = true;
            ImgBtnFilter6.Visible = true;
        }
        else
        {
            GVIntervening.Columns[9].Visible = false;
            TxtFilterConfidentInfo.Visible = false;
            ImgBtnFilter6.Visible = false;
            // Worked number: 2148 - 195 = 1953 px. The panel then copies the grid width so the
            // filter boxes stay aligned with the columns.
            GVIntervening.Width = Unit.Pixel(Convert.ToInt32(GVIntervening.Width.Value) - 195);
            PnlFilter.Width = GVIntervening.Width;
        }
    }

    /// <summary>
    /// When the saved filter's Flag is set, its values are copied into the boxes; otherwise every
    /// box is cleared, which gives an unfiltered view.
    /// </summary>
    private void PositionFilterGVIntervening()
    {
        if (((Intervening)Session["InterveningFilter"]).Flag)
        {
            TxtFilterName.Text = ((Intervening)Session["InterveningFilter"]).Name;
            TxtFilterFirstName.Text = ((Intervening)Session["InterveningFilter"]).FirstName;
            TxtFilterFunction.Text = ((Intervening)Session["InterveningFilter"]).FunctionLabel;
            TxtFilterSpeciality.Text = ((Intervening)Session["InterveningFilter"]).SpecialityLabel;
            TxtFilterType.Text = ((Intervening)Session["InterveningFilter"]).InterveningTypeLabel;
            TxtFilterAddress.Text = ((Intervening)Session["InterveningFilter"]).Address;
            TxtFilterGeographicalSector.Text = ((Intervening)Session["InterveningFilter"]).GeographicalSectorLabel;
            TxtFilterConfidentInfo.Text = ((Intervening)Session["InterveningFilter"]).ConfidentialInformation;
        }
        else
        {
            TxtFilterName.Text = string.Empty;
            TxtFilterFirstName.Text = string.Empty;
            TxtFilterFunction.Text = string.Empty;
            TxtFilterSpeciality.Text = string.Empty;
            TxtFilterType.Text = string.Empty;
            TxtFilterAddress.Text = string.Empty;
            TxtFilterGeographicalSector.Text = string.Empty;
            TxtFilterConfidentInfo.Text = string.Empty;
        }
    }

    /// <summary>
    /// Saves the box values into the session filter and sets Flag, so later loads restore them. It
    /// then rebuilds CurrentViewList from the full list, sorts it, and rebinds.
    /// </summary>
    private void FilterGVIntervening()
    {
        ((Intervening)Session["InterveningFilter"]).Flag = true;
        ((Intervening)Session["InterveningFilter"]).Name = TxtFilterName.Text;
        ((Intervening)Session["InterveningFilter"]).FirstName = TxtFilterFirstName.Text;
        ((Intervening)Session["InterveningFilter"]).FunctionLabel = TxtFilterFunction.Text;
        ((Intervening)Session["InterveningFilter"]).SpecialityLabel = TxtFilterSpeciality.Text;
        ((Intervening)Session["InterveningFilter"]).InterveningTypeLabel = TxtFilterType.Text;
        ((Intervening)Session["InterveningFilter"]).Address = TxtFilterAddress.Text;
        ((Intervening)Session["InterveningFilter"]).GeographicalSectorLabel = TxtFilterGeographicalSector.Text;
        ((Intervening)Session["InterveningFilter"]).ConfidentialInformation = TxtFilterConfidentInfo.Text;

        // FindAll returns a new list, so Session["InterveningList"] keeps every record and each
        // new filter starts again from all of them.
        CurrentViewList = ((List<Intervening>)Session["InterveningList"]).FindAll(PrdicateFilter);

        // The sort must come before FillGVIntervening, because SetNewIndexs looks up the selected
        // key's position in the sorted order.
        SortData();
        FillGVIntervening();
    }

    /// <summary>
    /// A record is kept only when none of the IsEquals calls returns true. The phone box takes part
    /// here, although it is not saved into the session filter.
    /// </summary>
    private bool PrdicateFilter(Intervening objinter)
    {
        if (Objects.Commun.Commun.IsEquals(TxtFilterName, objinter.Name)
        || Objects.Commun.Commun.IsEquals(TxtFilterFirstName, objinter.FirstName)
        || Objects.Commun.Commun.IsEquals(TxtFilterFunction, objinter.FunctionLabel)
        || Objects.Commun.Commun.IsEquals(TxtFilterSpeciality, objinter.SpecialityLabel)
        || Objects.Commun.Commun.IsEquals(TxtFilterPhone, objinter.Phone)
        || Objects.Commun.Commun.IsEquals(TxtFilterType, objinter.InterveningTypeLabel)
        || Objects.Commun.Commun.IsEquals(TxtFilterAddress, objinter.Address)
        || Objects.Commun.Commun.IsEquals(TxtFilterGeographicalSector, objinter.GeographicalSectorLabel)
        || Objects.Commun.Commun.IsEquals(TxtFilterConfidentInfo, objinter.ConfidentialInformation))
            return false;
        else
            return true;
    }

    /// <summary>
    /// For each bound row, sets the edit and delete tooltips on columns 0 and 1, then applies row
    /// attributes with this control, the page and the user's theme, and finally the image
    /// arguments.
    /// </summary>
    protected void GVIntervening_RowDataBound(object sender, GridViewRowEventArgs e)
    {

        Objects.Commun.Commun.AddToolTipToRow(e, 0, 1 , Resources.Commun.MnuEdit, Resources.Commun.MnuDelete );
        Objects.Commun.Commun.RowAddAttributes(e, this, Page, Profile.Theme);
        Objects.Commun.Commun.AddImagesArguments(e);
    }

    /// <summary>
    /// Selects a row on the stored page and syncs the session keys. An out-of-range index falls
    /// back to the first row: with 5 rows, value 7 becomes 0.
    /// </summary>
    private void InitializeSession(int value)
    {
        if (value >= GVIntervening.Rows.Count)
        {
            value = 0;
        }
        GVIntervening.SelectedIndex = value;
        Session["InterveningCurrentIndex"] = value;

        // For example, if the stored page is 4 but the current filter leaves 3 pages, 4 < 3 fails,
        // so the session takes the grid's own PageIndex instead.
        if ((int)Session["InterveningCurrentPageIndex"] < GVIntervening.PageCount)
        {
            GVIntervening.PageIndex = (int)Session["InterveningCurrentPageIndex"];
        }
        else
        {
            Session["InterveningCurrentPageIndex"] = GVIntervening.PageIndex;
        }

        // The rebind comes after SelectedIndex and PageIndex are set, so SelectedDataKey refers to
        // the chosen row on the chosen page.
        BindData();

        // SelectedDataKey is null when the grid has no rows; all four session values are then
        // cleared, which disables the Edit, Adr and Delete menu actions.
        if (GVIntervening.SelectedDataKey != null)
        {
            SelectedKey = GVIntervening.SelectedDataKey["InterveningKey"].ToString();
            Name = GVIntervening.SelectedDataKey["Name"].ToString();
            FirstName = GVIntervening.SelectedDataKey["FirstName"].ToString();
            FunctionCode = GVIntervening.SelectedDataKey["FunctionCode"].ToString();
        }
        else
        {
            SelectedKey = "";
            Name = "";
            FirstName = "";
            FunctionCode ="";
        }

        FillLblCurrentItem();
    }

    /// <summary>
    /// Loads every intervening record ("All" with empty criteria) in the profile culture. This runs
    /// only on the first load, so later filters work on this stored snapshot.
    /// </summary>
    private void InitializeSessionList()
    {
        Session["InterveningList"] = CommunManager.InterveningList("All", "", "", "", Profile.Culture);
    }

    /// <summary>
    /// Exports the whole CurrentViewList, every page of the filtered and sorted list, and stores
    /// the grid in Session["GridView"]. The options window opens only when there is data; otherwise
    /// an alert is shown.
    /// </summary>
    protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        List<Objects.Editions.EditionData> lstData = InterveningListEdition(CurrentViewList);
        List<Objects.Editions.EditionFilter> lstFilter = LstInterveningFilter();
        Objects.Editions.Edition.InitDataExport(GetTitle(), lstData, lstFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
        Session["GridView"] = GVIntervening;
        if (lstData.Count != 0)
        {
            Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"] + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        else
        {
            MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }
    }

    /// <summary>
    /// Calls ClearTemp for the user first, then keeps the page title from two characters past its
    /// last ':'. For example, a title "Module : List" gives "&lt;user&gt;_List".
    /// </summary>
    private string GetFileName()
    {
        Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
        return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
    }

    /// <summary>
    /// Maps the report template path under the site path held in Session["SitePath"].
    /// </summary>
    private string GetPath()
    {
        return HttpContext.Current.Server.MapPath("/" + Session["SitePath"] + "/Reports/Commun/InterveningList.rpt");
    }

    /// <summary>
    /// The report title is the "SIMEDITION" reference label whose key code is INTERVENINGTREAT
    /// followed by "01".
    /// </summary>
    private string GetTitle()
    {
        string sKeyCode = Objects.Commun.Commun.INTERVENINGTREAT + "01";
        return CommunManager.ReferencesGetLabel("KeyCode", sKeyCode, "SIMEDITION", Profile.Culture);
    }

    /// <summary>
    /// Pairs each localized column header with its filter box text, so it relies on
    /// InitializeGlobalisation having set the headers; column 9, the confidential one, is not
    /// included.
    /// </summary>
    private List<Objects.Editions.EditionFilter> LstInterveningFilter()
    {
        List<Objects.Editions.EditionFilter> lstFilter = new List<Objects.Editions.EditionFilter>();

        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[3].HeaderText, TxtFilterName.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[4].HeaderText, TxtFilterFirstName.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[5].HeaderText, TxtFilterFunction.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[6].HeaderText, TxtFilterSpeciality.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[7].HeaderText, TxtFilterPhone.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[8].HeaderText, TxtFilterType.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[10].HeaderText, TxtFilterGeographicalSector.Text));
        lstFilter.Add(new Objects.Editions.EditionFilter(GVIntervening.Columns[11].HeaderText, TxtFilterAddress.Text));
        return lstFilter;
    }

    /// <summary>
    /// Maps each record to DataField1 to DataField8 in grid column order, leaving confidential
    /// information out, and puts the user's theme in DataField10 on every row.
    /// </summary>
    private List<Objects.Editions.EditionData> InterveningListEdition(List<Intervening> lstData)
    {
        List<Objects.Editions.EditionData> lstEditionData = new List<Objects.Editions.EditionData>();
        Objects.Editions.EditionData objEditionData;
        foreach (Intervening objData in lstData)
        {
            objEditionData = new Objects.Editions.EditionData();
            objEditionData.DataField1 = objData.Name;
            objEditionData.DataField2 = objData.FirstName;
            objEditionData.DataField3 = objData.FunctionLabel;
            objEditionData.DataField4 = objData.SpecialityLabel;
            objEditionData.DataField5 = objData.Phone;
            objEditionData.DataField6 = objData.InterveningTypeLabel;
            objEditionData.DataField7 = objData.GeographicalSectorLabel;
            objEditionData.DataField8 = objData.Address;
            objEditionData.DataField10 = Profile.Theme;
            lstEditionData.Add(objEditionData);
        }
        return lstEditionData;
    }

    /// <summary>
    /// HTML version of the filter caption for the export. Only the name and first name filters
    /// appear, and an empty box shows as FilterAll.
    /// </summary>
    private string GetFilterLabel()
    {
        string sValue1 = TxtFilterName.Text;
        string sValue2 = TxtFilterFirstName.Text;
        if (TxtFilterName.Text.Equals(""))
            sValue1 = Resources.Commun.FilterAll;
        if (TxtFilterFirstName.Text.Equals(""))
            sValue2 = Resources.Commun.FilterAll;

        string sLabel1 = "<span style='color: #993333'><strong>" + Resources.Commun.LblName + "</strong></span>";
        string sLabel2 = "<span style='color: #993333'><strong>" + Resources.Commun.LblFirstName + "</strong></span>";

        return sLabel1 + " : " + sValue1 + " " + sLabel2 + " : " + sValue2 ;
    }

    /// <summary>
    /// Same caption as GetFilterLabel, but as plain text without the span and strong markup, for
    /// the PDF output.
    /// </summary>
    private string GetFilterLabelForPDF()
    {
        string sValue1 = TxtFilterName.Text;
        string sValue2 = TxtFilterFirstName.Text;
        if (TxtFilterName.Text.Equals(""))
            sValue1 = Resources.Commun.FilterAll;
        if (TxtFilterFirstName.Text.Equals(""))
            sValue2 = Resources.Commun.FilterAll;

        string sLabel1 = Resources.Commun.LblName;
        string sLabel2 = Resources.Commun.LblFirstName;

        return sLabel1 + " : " + sValue1 + " " + sLabel2 + " : " + sValue2;
    }

    /// <summary>
    /// Runs as the confirmation delegate. It turns the stored row index into a list position and
    /// deletes only when that position exists. The record, its workplaces and its addresses are
    /// then removed by SelectedKey.
    /// </summary>
    private void InterveningDelete()
    {
        int nIdx = Objects.Commun.Commun.GetIndex(GVIntervening, (int)Session["InterveningCurrentIndex"]);
        if (CurrentViewList.Count > nIdx)
        {
            Intervening objIntervening = CurrentViewList[nIdx];
            CommunManager.InterveningDelete("Delete", objIntervening);
            BLL.ProjectManager.WorkPlacesDelete("InterveningKey", SelectedKey, "", "", "");
            AddresseDelete();

            // Steps the selection back one row, but never below 0, so after the refilter the
            // cursor lands on the previous record instead of past the end.
            if ((int)Session["InterveningCurrentIndex"] > 0)
                Session["InterveningCurrentIndex"] = ((int)Session["InterveningCurrentIndex"] - 1);
            FilterGVIntervening();
        }
    }

    /// <summary>
    /// Removes every address whose owner field is "INTERVENING" with the selected key; AdrCode
    /// stays empty because "DeleteAll" targets all of that owner's addresses.
    /// </summary>
    private void AddresseDelete()
    {
        Addresses objAddresses = new Addresses();
        objAddresses.FieldName = "INTERVENING";
        objAddresses.FieldCode = SelectedKey;
        objAddresses.AdrCode = "";
        CommunManager.AddressesDelete("DeleteAll", objAddresses);
    }

    #endregion

    #region Menu events

    /// <summary>
    /// Menu actions write an inline script into the response that opens a pop-up window. Edit, Adr
    /// and Delete act only when the grid has a selected row.
    /// </summary>
    protected void MIntervening_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
    {
        switch (e.CommandName)
        {
            case "New":
                Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Commun/WebUI/InterveningNew.aspx\",'InterveningNew','left=300,top=150,width=325,height=485,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                break;

            case "Edit":
                if (GVIntervening.SelectedDataKey != null)
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Commun/WebUI/InterveningEdit.aspx?SelectedKey=" + SelectedKey + "\",'InterveningEdit','left=300,top=150,width=325,height=530,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                break;

            case "Adr":
                if (GVIntervening.SelectedDataKey != null)
               {
                   // The grid's SelectedIndex is turned into a position in CurrentViewList, so the
                   // page offset is added here, as in InterveningDelete.
                   Intervening objIntervening =  CurrentViewList[Objects.Commun.Commun.GetIndex(GVIntervening, GVIntervening.SelectedIndex)];
                   Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Commun/WebUI/AddressEdit.aspx?FieldName=INTERVENING&FieldCode=" + SelectedKey + "&CorporateName=" + HttpUtility.UrlEncode(objIntervening.FullName) + "\",'AddressEdit','left=300,top=120,width=325,height=480,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
               }
               break;

            case "Delete":
                if ((GVIntervening.SelectedDataKey != null) && (!String.IsNullOrEmpty(SelectedKey)))
               {
                  // Deletion is offered only when DependencyCount finds no records that depend on
                  // this key; otherwise the user gets the cannot-delete alert.
                  int nCount = Objects.Commun.Commun.DependencyCount("00", "INTERVENINGKEY", SelectedKey);
                  if (nCount == 0)
                  {
                      BLL.Delegate del = new BLL.Delegate(InterveningDelete);
                      BLL.MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", (Name + " " + FirstName)), del);
                  }
                  else
                  {
                     BLL.MessageManager.AlertMsgPost(Resources.Messages.LblCantDeleted);
                  }
               }
               break;

            case "WorkPlace":
                if (FunctionCode.Equals("01")) //01 is the Doctor. DoctorFunction can only have his workplace.
                {
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Projects/WebUI/WorkPlaceManagement.aspx?InterveningKey=" + SelectedKey + "\",'WorkPlaceManagement','left=300,top=150,width=470,height=425,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');  </script></body>");
                }
                else
                {
                    MessageManager.AlertMsgPost(Resources.Messages.LblDoctorWorkPlace);
                }
                break;
        }
    }
    #endregion

    #region GridView Events

    /// <summary>
    /// Acts only for clicks inside the top-left 15 x 15 px of the image. The row index in
    /// CommandArgument is selected first, so SelectedKey names this row before the edit URL is
    /// built.
    /// </summary>
    protected void Row_Editing(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        Anthem.ImageButton imgBtnEdit = (Anthem.ImageButton)sender;

        if ((e.X < 15) && (e.Y < 15) && (imgBtnEdit != null))
        {
            InitializeSession(System.Convert.ToInt32(imgBtnEdit.CommandArgument));
            Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"] + "/Modules/Commun/WebUI/InterveningEdit.aspx?SelectedKey=" + SelectedKey + "\",'InterveningEdit','left=300,top=150,width=325,height=530,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
    }

    /// <summary>
    /// Same click test as Row_Editing, then the same dependency check as the Delete menu entry, but
    /// through the Confirm and AlertMsg calls instead of the ConfirmPost and AlertMsgPost calls the
    /// menu uses.
    /// </summary>
    protected void Row_Deleting(object sender, System.Web.UI.ImageClickEventArgs e)
    {

        Anthem.ImageButton imgBtnDelete = (Anthem.ImageButton)sender;
        if ((e.X < 15) && (e.Y < 15) && (imgBtnDelete != null))
        {
            InitializeSession(System.Convert.ToInt32(imgBtnDelete.CommandArgument));

            if (!String.IsNullOrEmpty(SelectedKey))
            {
                int nCount = Objects.Commun.Commun.DependencyCount("00", "INTERVENINGKEY", SelectedKey);
                if (nCount == 0)
                {
                    BLL.Delegate del = new BLL.Delegate(InterveningDelete);
                    MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", (Name + " " + FirstName)), del);
                }
                else
                {
                    BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                }
            }
        }
    }

    /// <summary>
    /// Routes the grid's own selection through InitializeSession so that the session keys follow
    /// the new row.
    /// </summary>
    protected void GVIntervening_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
    {
        InitializeSession(e.NewSelectedIndex);
    }

    #endregion

    #region Filtre

    /// <summary>
    /// Shared handler for the filter buttons; FilterGVIntervening reads every box, so the button
    /// clicked does not matter.
    /// </summary>
    protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        FilterGVIntervening();
    }
    #endregion

    #region Navigation

    /// <summary>
    /// Stops at page 0; otherwise it moves back one page and selects that page's first row.
    /// </summary>
    protected void ImgBtnPrevPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if ((int)Session["InterveningCurrentPageIndex"] != 0)
        {
            Session["InterveningCurrentPageIndex"] = ((int)Session["InterveningCurrentPageIndex"] - 1);
            FillPageGrid();
        }
    }

    /// <summary>
    /// With PageCount 0 the limit is -1, so page 0 moves to 1. InitializeSession then finds that 1
    /// &lt; 0 fails and resets the stored page to the grid's PageIndex.
    /// </summary>
    protected void ImgBtnNextPage_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if ((int)Session["InterveningCurrentPageIndex"] != GVIntervening.PageCount - 1)
        {
            Session["InterveningCurrentPageIndex"] = ((int)Session["InterveningCurrentPageIndex"] + 1);
            FillPageGrid();
        }
    }

    /// <summary>
    /// Jumps to the first page; FillPageGrid selects its first row.
    /// </summary>
    protected void ImgBtnDebut_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        Session["InterveningCurrentPageIndex"] = 0;
        FillPageGrid();
    }

    /// <summary>
    /// Moves within the current page only. Nothing happens on the first row, or when there is no
    /// selection (index -1).
    /// </summary>
    protected void ImgBtnPrés_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if (GVIntervening.SelectedIndex != 0 && GVIntervening.SelectedIndex != -1)
        {
            InitializeSession(GVIntervening.SelectedIndex - 1);
        }
    }

    /// <summary>
    /// On an empty grid SelectedIndex is -1 and Rows.Count - 1 is also -1, so no move happens.
    /// </summary>
    protected void ImgBtnSuiv_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if (GVIntervening.SelectedIndex != GVIntervening.Rows.Count - 1)
        {
            InitializeSession(GVIntervening.SelectedIndex + 1);
        }
    }
    /// <summary>
    /// Jumps to the last page (PageCount - 1) unless already there.
    /// </summary>
    protected void ImgBtnFin_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        if ((int)Session["InterveningCurrentPageIndex"] != GVIntervening.PageCount - 1)
        {
            Session["InterveningCurrentPageIndex"] = (GVIntervening.PageCount - 1);
            FillPageGrid();
        }
    }

    /// <summary>
    /// Selects row 0 of the page stored in session. The page label is 0-based only when the grid
    /// has no rows, giving "Page : 0 / 0".
    /// </summary>
    private void FillPageGrid()
    {
        InitializeSession(0);
        if (GVIntervening.Rows.Count == 0)
        {
            LblStatus.Text =" Page : " + GVIntervening.PageIndex + " / " + GVIntervening.PageCount;
        }
        else
        {
            LblStatus.Text =  " Page : " + (GVIntervening.PageIndex + 1) + " / " + GVIntervening.PageCount;
        }

        FillLblCurrentItem();
    }

    #endregion


    /// <summary>
    /// The order matters: bind, find the selected key's new row and page, select it, adjust the
    /// confidential column and widths, then refresh the labels.
    /// </summary>
    private void FillGVIntervening()
    {
        BindData();
        SetNewIndexs();
        InitializeSession((int)Session["InterveningCurrentIndex"]);
        ShowConfidentialInformation();
        FillLblCurrentItem();
    }

    /// <summary>
    /// rempli le label valeur item en cours / nbr total item CurrentViewList.Count
    /// </summary>
    private void FillLblCurrentItem()
    {
        if (GVIntervening.Rows.Count > 0)
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (((Objects.Commun.Commun.GetIndex(GVIntervening, GVIntervening.SelectedIndex)) + 1).ToString()) + " / " + CurrentViewList.Count;
        }
        else
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + "0" + " / " + "0" + " ";
        }

        if (GVIntervening.Rows.Count == 0)
        {
            LblStatus.Text = " Page : " + GVIntervening.PageIndex + " / " + GVIntervening.PageCount;
        }
        else
        {
            LblStatus.Text = " Page : " + (GVIntervening.PageIndex + 1) + " / " + GVIntervening.PageCount;
        }
    }

    /// <summary>
    /// Matches the record whose key equals SelectedKey; SetNewIndexs uses it to locate the
    /// selection after a change.
    /// </summary>
    private bool PrdicateKey(Intervening objIntervening)
    {
        if (objIntervening.InterveningKey == SelectedKey)
            return true;
        else
            return false;
    }

    /// <summary>
    /// in the delete case and the update case
    /// The user cans be on the last record in a page and update or delete it.
    /// But the current index and current pageindex can't be found
    /// because the ViewList Count is decreased and the record doesn't exist anymore.
    /// The user can be also on the last record in the last page and update or delete it.
    /// SetNewIndexs set the right current index and current pageIndex for the user
    /// </summary>
    private void SetNewIndexs()
    {
        int i = CurrentViewList.FindIndex(PrdicateKey);

        // For example, with the key at position 23 and PageSize 10, the row is 23 % 10 = 3 and the
        // page is 23 / 10 = 2. When the key is not found (-1), the stored indexes are left as they
        // were.
        if (i != -1)
        {
            Session["InterveningCurrentIndex"] = (i % GVIntervening.PageSize);
            Session["InterveningCurrentPageIndex"] = (i / GVIntervening.PageSize);
        }
    }

    /// <summary>
    /// Sorts CurrentViewList in place, with an InterveningCollection comparer built from the
    /// direction and column saved in the session filter.
    /// </summary>
    private void SortData()
    {
        CurrentViewList.Sort(new InterveningCollection(((Intervening)Session["InterveningFilter"]).SortDirection, ((Intervening)Session["InterveningFilter"]).SortColumn));
    }

    /// <summary>
    /// The direction flips on every header click, whatever the column: ascending on one column
    /// followed by a click on another sorts the second column descending.
    /// </summary>
    protected void GVIntervening_Sorting(object sender, GridViewSortEventArgs e)
    {

        if (((Intervening)Session["InterveningFilter"]).SortDirection == SortDirection.Ascending.ToString())
            ((Intervening)Session["InterveningFilter"]).SortDirection = SortDirection.Descending.ToString();
        else
            ((Intervening)Session["InterveningFilter"]).SortDirection = SortDirection.Ascending.ToString();

        ((Intervening)Session["InterveningFilter"]).SortColumn = e.SortExpression;
        // After sorting, the grid is rebound and SetNewIndexs moves the cursor to wherever the
        // selected record now sits, so the same record stays selected.
        SortData();
        BindData();
        SetNewIndexs();
        InitializeSession((int)Session["InterveningCurrentIndex"]);
    }
}
}
