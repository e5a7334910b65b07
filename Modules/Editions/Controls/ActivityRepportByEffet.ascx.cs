/*
 * Shows one report in a paginated, filterable web-part grid, fed by a connected provider that
 * supplies a selection code and a period. Every piece of state (flags, the working `DataTable`,
 * filters, period, selection header, page and row indexes) is kept in `Session`, so it survives
 * Anthem callbacks. `Consommation` and `Page_Load` share one branch: the first run loads and
 * filters the data through `FilterGVEdition`, and later runs only rebind through `FillGVEdition`.
 * Sorting and filtering replace `EditionData` with a reordered or reduced copy.
 * `InitializeSession` is the hub that applies the stored page and selected row and then rebinds.
 * Export maps the current `EditionData` rows and a header or filter list into `InitDataExport`,
 * then opens an option popup.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Objects.Editions;
using BLL;
using Anthem;

public partial class Modules_Editions_Controls_ActivityRepportByEffet : System.Web.UI.UserControl
{
    #region Controls
    protected Anthem.ImageButton ImgBtnExport;
    protected Anthem.ImageButton ImgBtnDebut;
    protected Anthem.ImageButton ImgBtnPrevPage;
    protected Anthem.ImageButton ImgBtnPrés;
    protected Anthem.ImageButton ImgBtnSuiv;
    protected Anthem.ImageButton ImgBtnNextPage;
    protected Anthem.ImageButton ImgBtnFin;
    protected Anthem.Label LblStatus;
    protected Anthem.Label LblNbrItem;
    protected Anthem.Label LblTotalNbV0;
    protected Anthem.Label LblDataTotalNbV0;
    protected Anthem.Panel PnlFilter;
    protected AnthemExtensions.FilterTextBox TxtFilterProject;
    protected Anthem.ImageButton ImgBtnFilter1;
    protected AnthemExtensions.FilterTextBox TxtFilterCoordinator;
    protected Anthem.ImageButton ImgBtnFilter2;
    protected AnthemExtensions.FilterTextBox TxtFilterMonth;
    protected Anthem.ImageButton ImgBtnFilter3;
    protected AnthemExtensions.FilterTextBox TxtFilterActivity;
    protected Anthem.ImageButton ImgBtnFilter4;
    protected AnthemExtensions.FilterTextBox TxtFilterNbVisite;
    protected AnthemExtensions.GridView GVEdition;
    /// <summary>
    /// Typed view of the request's profile, read here for `Culture` and `Theme`; the cast expects
    /// `Context.Profile` to be a `ProfileCommon`.
    /// </summary>
    protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
    #endregion
    #region CONSOMMATEUR

    /// <summary>
    /// Session flag with a plain, unprefixed key; when true, the next `Consommation` call wipes the
    /// filters and rows before doing anything else.
    /// </summary>
    public bool ClearData
    {
        get
        {
            if (Session["ClearData"] != null)
                return (bool)(Session["ClearData"]);
            else
            {
                // A missing key is stored as false on first read, so later reads find a boxed
                // bool.
                Session["ClearData"] = false;
                return (bool)(Session["ClearData"]);
            }
        }
        set
        {
            Session["ClearData"] = value;
        }
    }

    /// <summary>
    /// Session flag that picks between a full reload (`FilterGVEdition`) and a plain rebind
    /// (`FillGVEdition`) in both `Consommation` and `Page_Load`.
    /// </summary>
    public bool IsExecuted
    {
        get
        {
            if (Session["IsExecuted"] != null)
                return (bool)(Session["IsExecuted"]);
            else
            {
                Session["IsExecuted"] = false;
                return (bool)(Session["IsExecuted"]);
            }
        }
        set
        {
            Session["IsExecuted"] = value;
        }
    }

    /// <summary>
    /// Working data set for the grid, the labels and the export; filtering and sorting both replace
    /// it with a new table instead of changing rows in place.
    /// </summary>
    public DataTable EditionData
    {
        get
        {
            if (Session["C_EditionData0510"] != null)
                return (DataTable)(Session["C_EditionData0510"]);
            else
            {
                // The first read stores an empty table named "EditionData", so callers always get
                // a non-null table.
                Session["C_EditionData0510"] = new DataTable("EditionData");
                return (DataTable)(Session["C_EditionData0510"]);
            }
        }
        set
        {
            Session["C_EditionData0510"] = value;
        }
    }

    /// <summary>
    /// Treatment number held in session; it returns "" when unset and is passed twice to
    /// `EditionManager.EditionDataList`.
    /// </summary>
    public string EditionNumTreat
    {
        get
        {
            if (Session["EditionNumTreat"] != null)
                return Session["EditionNumTreat"].ToString();
            else
                return "";
        }
        set
        {
            // The header is rebuilt only when an earlier value exists and differs, so the first
            // assignment leaves `Objesh` to be built lazily by its getter.
            if (Session["EditionNumTreat"] != null && Session["EditionNumTreat"].ToString() != value)
            {
                // The `SelectionCode` in force at this moment goes into the new header, so set
                // `SelectionCode` before changing the treatment number.
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode,
                    Page.User.Identity.Name, Profile.Culture);
            }
            Session["EditionNumTreat"] = value;
        }
    }

    /// <summary>
    /// Selection header kept in session; `InitializeSessionList` reads its `SelectionCode`,
    /// `SelectionTypeCode`, `CreatedBy` and request events to query the data, and `LstFilter`
    /// prints its `SelectionLabel`.
    /// </summary>
    public Objects.Editions.EditSelectionHeader Objesh
    {
        get
        {
            if (Session["Objesh"] != null)
                return (Objects.Editions.EditSelectionHeader)(Session["Objesh"]);
            else
            {
                // A lazily built header takes `EditionNumTreat` and `SelectionCode` as they are at
                // first read, so the order in which those are set matters.
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode,
                    Page.User.Identity.Name, Profile.Culture);
                return (Objects.Editions.EditSelectionHeader)(Session["Objesh"]);
            }
        }
        set
        {
            Session["Objesh"] = value;
        }
    }

    /// <summary>
    /// Selection code copied from the provider in `Consommation`; it returns "" until set.
    /// </summary>
    public string SelectionCode
    {
        get
        {
            if (Session["C_SelectionCode"] != null)
                return Session["C_SelectionCode"].ToString();
            else
                return "";
        }
        set
        {
            Session["C_SelectionCode"] = value;
        }
    }

    public DateTime BeginPeriod
    {
        get
        {
            if (Session["C_BeginPeriod"] != null)
                return (DateTime)(Session["C_BeginPeriod"]);
            else
            {
                // An unset start defaults to a fixed early date that `LstFilter` recognises by
                // parsing the same string again, so the export prints a blank start.
                Session["C_BeginPeriod"] = System.Convert.ToDateTime("01/01/1999");
                return (DateTime)(Session["C_BeginPeriod"]);
            }
        }
        set
        {
            Session["C_BeginPeriod"] = value;
        }
    }

    public DateTime EndPeriod
    {
        get
        {
            if (Session["C_EndPeriod"] != null)
                return (DateTime)(Session["C_EndPeriod"]);
            else
            {
                // An unset end defaults to a fixed late date, and `LstFilter` blanks it in the
                // export the same way.
                Session["C_EndPeriod"] = System.Convert.ToDateTime("01/01/2040");
                return (DateTime)(Session["C_EndPeriod"]);
            }
        }
        set
        {
            Session["C_EndPeriod"] = value;
        }
    }

    /// <summary>
    /// Last applied filter text, saved by `FilterGVEdition` and reset by `Consommation`; the three
    /// filters below follow the same pattern.
    /// </summary>
    public string FilterProject
    {
        get
        {
            if (Session["0510FilterProject"] != null)
                return Session["0510FilterProject"].ToString();
            else
                return "";
        }
        set
        {
            Session["0510FilterProject"] = value;
        }
    }

    public string FilterActivity
    {
        get
        {
            if (Session["0510FilterActivity"] != null)
                return Session["0510FilterActivity"].ToString();
            else
                return "";
        }
        set
        {
            Session["0510FilterActivity"] = value;
        }
    }

    public string FilterCoordinator
    {
        get
        {
            if (Session["0510FilterCoordinator"] != null)
                return Session["0510FilterCoordinator"].ToString();
            else
                return "";
        }
        set
        {
            Session["0510FilterCoordinator"] = value;
        }
    }

    public string FilterNbV0
    {
        get
        {
            if (Session["0510FilterNbV0"] != null)
                return Session["0510FilterNbV0"].ToString();
            else
                return "";
        }
        set
        {
            Session["0510FilterNbV0"] = value;
        }
    }

    /// <summary>
    /// Web Parts connection endpoint: the framework passes in the provider's selection object.
    /// </summary>
    [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
    public void Consommation(IPartageEditSelection c)
    {
        // A clear request resets both the session filters and the text boxes, empties the rows and
        // hides the total labels, then lowers the flag so it acts only once.
        if (ClearData)
        {
            FilterProject = "";
            FilterCoordinator = "";
            FilterActivity = "";
            FilterNbV0 = "";
            TxtFilterProject.Text = FilterProject;
            TxtFilterCoordinator.Text = FilterCoordinator;
            TxtFilterActivity.Text = FilterActivity;
            TxtFilterNbVisite.Text = FilterNbV0;
            EditionData.Rows.Clear();
            ClearData = false;
            LblDataTotalNbV0.Visible = false;
            LblTotalNbV0.Visible = false;
        }
        if (!IsExecuted)
        {
            // The flag is raised before loading, so a later call in the same session takes the
            // `FillGVEdition` branch and does not query again.
            IsExecuted = true;
            SelectionCode = c.SelectionCode;
            BeginPeriod = c.BeginPeriod;
            EndPeriod = c.EndPeriod;
            FilterGVEdition();
        }
        else
        {
            // Once loaded, a later provider call only rebinds the stored table and keeps the
            // current filters, sort and selection.
            FillGVEdition();
        }
    }

    #endregion

    #region METHODE

    /// <summary>
    /// AddSabier
    /// </summary>
    private void AddSabierToControls()
    {
        // Runs on every load, postbacks included, and applies the `AddSurvol` helper to the four
        // filter buttons and to each export or navigation button.
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter1);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter2);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter3);
        Objects.Commun.Commun.AddSurvol(ImgBtnFilter4);

        Objects.Commun.Commun.AddSurvol(ImgBtnExport);
        Objects.Commun.Commun.AddSurvol(ImgBtnSuiv);
        Objects.Commun.Commun.AddSurvol(ImgBtnPrés);
        Objects.Commun.Commun.AddSurvol(ImgBtnDebut);
        Objects.Commun.Commun.AddSurvol(ImgBtnFin);
        Objects.Commun.Commun.AddSurvol(ImgBtnNextPage);
        Objects.Commun.Commun.AddSurvol(ImgBtnPrevPage);
    }

    /// <summary>
    /// Initialize columns, labels and tooltip 
    /// </summary>
    private void InitializeGlobalisation()
    {
        LblTotalNbV0.Text = Resources.Editions.LblTotalNbActivity;
        ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
        // Column indexes 0 to 4 must follow the grid's declared column order: project,
        // coordinator, month, activity, count.
        GVEdition.Columns[0].HeaderText = Resources.Editions.LblProject;
        GVEdition.Columns[1].HeaderText = Resources.Editions.LblCoordinator;
        GVEdition.Columns[2].HeaderText = Resources.Editions.LblMonthEffet;
        GVEdition.Columns[3].HeaderText = Resources.Editions.LblActivity;
        GVEdition.Columns[4].HeaderText = Resources.Editions.LblNbActivity;
        ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
        ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
        ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
        ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
        ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
        ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
    }

    /// <summary>
    /// EventHandler Page_Load
    /// </summary>
    /// <param name="sender">Control</param>
    /// <param name="e">EventArg</param>
    protected void Page_Load(object sender, EventArgs e)
    {
        // Runs before the first-request check, so the buttons get the helper on every request.
        AddSabierToControls();
        if (!IsPostBack)
        {
            // Page size is read once from application parameter "03"; on postbacks the grid keeps
            // its own setting.
            GVEdition.PageSize = System.Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
            InitializeGlobalisation();
            // Same first-run or rebind choice as in `Consommation`, keyed on the shared
            // `IsExecuted` flag.
            if (!IsExecuted)
                FilterGVEdition();
            else
                FillGVEdition();
        }
    }

    /// <summary>
    /// BindData
    /// </summary>
    public void BindData()
    {
        // Binds the whole `EditionData` table; the grid's own paging shows only `PageIndex`.
        GVEdition.DataSource = EditionData;
        GVEdition.DataBind();
        GVEdition.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// FillGVEdition
    /// </summary>
    public void FillGVEdition()
    {
        BindData();

        // The unboxing cast expects "ActivityRepportByEffetCurrentIndex" to already hold an int in
        // session.
        InitializeSession((int)(Session["ActivityRepportByEffetCurrentIndex"]));

        // With no rows the page number stays 0-based, so an empty grid shows page 0; otherwise a
        // grid on `PageIndex` 2 shows "Page : 3 / PageCount".
        if (GVEdition.Rows.Count == 0)
            LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
        else
            LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();

        Objects.Commun.Commun.ShowScroll(GVEdition, Unit.Pixel(976), PnlFilter, TxtFilterNbVisite,
            Unit.Pixel(100), 16); 
        
        // Refreshes the "current item / total" label after selection and paging have settled.
        FillLblCurrentItem();
    }

    #endregion

    #region EVENT MENU

    protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
    {
        // A full reload, not a refinement: the data is fetched again and then every filter box is
        // applied to it.
        FilterGVEdition();
    }

    #endregion

    #region EVENT GRIDVIEW

    protected void GVEdition_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        // Each bound row gets row attributes from the shared helper, using the user's theme.
        Objects.Commun.Commun.RowAddAttributesSurvole(e, this, Page, Profile.Theme);
    }

    protected void GVEdition_Sorting(object sender, GridViewSortEventArgs e)
    {
        // One direction key serves every column, so switching columns still flips the last
        // direction.
        if (Session["RefSortDirection"] == null)
        {
            Session["RefSortDirection"] = "asc";
        }

        // The toggle runs before the first sort as well: null becomes "asc" and then flips to
        // "desc", so the first click sorts descending and the next one ascending.
        if (Session["RefSortDirection"].ToString().Equals("asc"))
        {
            Session["RefSortDirection"] = "desc";
        }
        else
        {
            Session["RefSortDirection"] = "asc";
        }

        Session["SortExpression"] = e.SortExpression;

        // Sorting the default view and copying it with `ToTable` stores the rows in sorted order,
        // so the row numbers and `ListEdition` export follow the sort.
        DataView dv = EditionData.DefaultView;
        dv.Sort = e.SortExpression + " " + Session["RefSortDirection"].ToString();
        EditionData = dv.ToTable();
        // Rebinds through `InitializeSession` so the stored page and selected row are applied to
        // the sorted data.
        InitializeSession((int)(Session["ActivityRepportByEffetCurrentIndex"]));
    }
    
    protected void GVEdition_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
    {
        // Stores the newly selected row in session and rebinds; an index past the current page's
        // rows falls back to 0.
        InitializeSession(e.NewSelectedIndex);
    }

    #endregion

    #region EVENT FILTER

    private void FilterGVEdition()
    {
        // Fetches the data again from the service, so earlier filters never stack up across
        // clicks.
        InitializeSessionList();

        DataView dv = EditionData.DefaultView;
        // Starts from an always-true expression that each helper receives and returns, so the
        // expression stays valid when boxes are empty.
        string filter = "1=1";
        filter = Objects.Commun.Commun.IsEquals(TxtFilterProject, "ProjectLabel", filter);
        filter = Objects.Commun.Commun.IsEquals(TxtFilterCoordinator, "InitialSourceInformation", filter);
        filter = Objects.Commun.Commun.IsEquals(TxtFilterMonth, "Month", filter);
        filter = Objects.Commun.Commun.IsEquals(TxtFilterActivity, "Label", filter);
        // The count column goes through the numeric variant of the helper; the other four use text
        // comparison.
        filter = Objects.Commun.Commun.IsEqualsNumber(TxtFilterNbVisite, "Count", filter);
        dv.RowFilter = filter;
        // `ToTable` keeps only rows that pass `RowFilter`, so `EditionData`, the totals and the
        // export all shrink to the filtered set.
        EditionData = dv.ToTable();
        FillGVEdition();

        // Filter text is saved only after the grid is filled, so it is what `Consommation` clears
        // on the next clear request.
        FilterProject = TxtFilterProject.Text;
        FilterCoordinator = TxtFilterCoordinator.Text;
        FilterActivity = TxtFilterActivity.Text;
        FilterNbV0 = TxtFilterNbVisite.Text;
    }

    #endregion

    #region EXPORT

    protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
    {
        // Rows come from the current `EditionData`, so filters and sort order carry into the
        // export.
        List<EditionData> eList = ListEdition();
        List<EditionFilter> filtersList = LstFilter();

        // Arguments are evaluated left to right, so `GetFileName` and its temp-file call run last,
        // after the title, path and labels are built.
        Objects.Editions.Edition.InitDataExport(GetTitle(), eList, filtersList,
            GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());

        // Puts the grid control itself in session under "GridView".
        Session["GridView"] = this.GVEdition;

        // The export option popup opens only when there are rows; an empty set shows an alert
        // instead.
        if (eList.Count != 0)
            Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + Session["SitePath"].ToString()
                + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
        else
            MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
    }

    /// <summary>
    /// Methode pour le nom du fichier à exporter
    /// </summary>
    /// <returns></returns>
    private string GetFileName()
    {
        // Calls `ClearTemp` for the current user name before building the name.
        Objects.Commun.Commun.ClearTemp(Page.User.Identity.Name);
        // Takes the page title after the last colon, skipping the colon and one more character:
        // "Reports: Activity" gives "user_Activity"; with no colon the substring starts at index
        // 1.
        return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
    }

    private string GetPath()
    {
        // Maps the site-relative report template path under the session's `SitePath` to a physical
        // file path.
        return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString()
            + "/Reports/Editions/ActivityRepportByEffet.rpt");
    }

    private string GetTitle()
    {
        // The report title is a label looked up by the treatment constant plus "01" in the
        // SIMEDITION references, in the user's culture.
        string keycode = Objects.Commun.Commun.ACTIVITYBYEFFETTREAT + "01";
        return CommunManager.ReferencesGetLabel("KeyCode", keycode, "SIMEDITION", Profile.Culture);
    }

    /// <summary>
    /// Liste des filtres selectionnés
    /// </summary>
    /// <returns>List<EditionFilter></returns>
    private List<EditionFilter> LstFilter()
    {
        // The current user's record supplies the `InterveningName` printed in the export header.
        Objects.Users.User u = BLL.UserManager.UsersGet("Username", Page.User.Identity.Name, Profile.Culture);
        List<EditionFilter> vallst = new List<EditionFilter>();
        // The header entries are label and value pairs: selection label, then selection name, then
        // start label and date, then end label and date, then the user's name.
        vallst.Add(new EditionFilter(Resources.Editions.LblPredefinieSelection, "", ExportDataType.DT_STRING, false));
        vallst.Add(new EditionFilter(Objesh.SelectionLabel, "", ExportDataType.DT_STRING, false));
        vallst.Add(new EditionFilter(Resources.Editions.LblBeginPeriode, "", ExportDataType.DT_STRING, false));
        // A period still at its default sentinel prints as blank instead of showing the
        // placeholder date.
        if (BeginPeriod != System.Convert.ToDateTime("01/01/1999"))
            vallst.Add(new EditionFilter(BeginPeriod.ToShortDateString(), "", ExportDataType.DT_STRING, false));
        else
            vallst.Add(new EditionFilter("", "", ExportDataType.DT_STRING, false));
        vallst.Add(new EditionFilter(Resources.Editions.LblEndingPeriode, "", ExportDataType.DT_STRING, false));
        if (EndPeriod != System.Convert.ToDateTime("01/01/2040"))
            vallst.Add(new EditionFilter(EndPeriod.ToShortDateString(), "", ExportDataType.DT_STRING, false));
        else
            vallst.Add(new EditionFilter("", "", ExportDataType.DT_STRING, false));
        vallst.Add(new EditionFilter(u.InterveningName, "", ExportDataType.DT_STRING, false));

        // Column heading entries follow the order of `ListEdition`'s `DataField1` to `DataField5`
        // (project, coordinator, activity, month, count), which differs from the grid's column
        // order.
        vallst.Add(new EditionFilter(Resources.Editions.LblProject));
        vallst.Add(new EditionFilter(Resources.Editions.LblCoordinator));
        vallst.Add(new EditionFilter(Resources.Editions.LblActivity));
        vallst.Add(new EditionFilter(Resources.Editions.LblMonthEffet, ""));
        // Only the count column is typed for numeric formatting; the others use the
        // `EditionFilter` defaults.
        vallst.Add(new EditionFilter(Resources.Editions.LblNbActivity, "", ExportDataType.DT_CURRENCY));
        return vallst;
    }

    /// <summary>
    /// Liste des données du rapport
    /// </summary>
    /// <returns>List<EditionData></returns>
    public List<EditionData> ListEdition()
    {
        List<EditionData> eList = new List<EditionData>();
        EditionData e;

        // Each row maps to one `EditionData` item, with text fields for display and int fields for
        // codes and the count.
        foreach (DataRow row in EditionData.Rows)
        {
            e = new EditionData();
            e.DataField1 = row["ProjectLabel"].ToString();
            e.DataField2 = row["InitialSourceInformation"].ToString();
            e.DataField3 = row["Label"].ToString();
            e.DataField4 = row["Month"].ToString();
            e.DataField5 = row["Count"].ToString();
            // `Convert.ToInt32` requires `Count`, `Code`, `ActivityCode` and `MonthNumber` to hold
            // numeric values in every row.
            e.IntDataField1 = System.Convert.ToInt32(row["Count"]);
            e.IntDataField2 = System.Convert.ToInt32(row["Code"]);
            e.IntDataField3 = System.Convert.ToInt32(row["ActivityCode"]);
            e.IntDataField4 = System.Convert.ToInt32(row["MonthNumber"]);
            e.DataField10 = Profile.Theme;
            eList.Add(e);
        }
        return eList;
    }

    #endregion

    #region NAVIGATION

    private void InitializeSession(int value)
    {
        // The bound is the row count on the current page, not the total: with 10 rows shown, an
        // index of 10 or more becomes 0.
        if (value >= GVEdition.Rows.Count)
            value = 0;
        GVEdition.SelectedIndex = value;
        Session["ActivityRepportByEffetCurrentIndex"] = value;
        // A stored page index still inside `PageCount` is applied; otherwise session takes the
        // grid's current index, e.g. a stored 5 with 3 pages keeps the grid's page.
        if ((int)(Session["ActivityRepportByEffetCurrentPageIndex"]) < GVEdition.PageCount)
            GVEdition.PageIndex = (int)(Session["ActivityRepportByEffetCurrentPageIndex"]);
        else
            Session["ActivityRepportByEffetCurrentPageIndex"] = GVEdition.PageIndex;

        // Rebinds after setting both indexes so the grid renders the chosen page and row.
        BindData();
        FillLblCurrentItem();
    }

    private void InitializeSessionList()
    {
        // A header with no selection type is rebuilt from the current treatment number and
        // selection code before it is used in the query.
        if (string.IsNullOrEmpty(Objesh.SelectionTypeCode))
            Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode,
                Page.User.Identity.Name, Profile.Culture);

        // Replaces `EditionData` with a fresh result for the header's selection and the stored
        // period, in the user's culture.
        EditionData = EditionManager.EditionDataList(EditionNumTreat, EditionNumTreat,
            Objesh.SelectionCode, Objesh.SelectionTypeCode, Objesh.CreatedBy,
            "", "", "", Objesh.GetRequestEvents(), "", "",
            BeginPeriod, EndPeriod, Profile.Culture);
    }

    /// <summary>
    /// Libellé sur les filtres selectionnés
    /// </summary>
    /// <returns></returns>
    private string GetFilterLabel()
    {
        // `InitDataExport` receives an empty filter label here and from the PDF variant below.
        return "";
    }

    /// <summary>
    /// Libellé sur les filtres selectionnés
    /// </summary>
    /// <returns></returns>
    private string GetFilterLabelForPDF()
    {
        return "";
    }

    protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
    {
        // Page 0 is the lower bound; earlier clicks do nothing.
        if ((int)(Session["ActivityRepportByEffetCurrentPageIndex"]) != 0)
        {
            Session["ActivityRepportByEffetCurrentPageIndex"] = (int)(Session["ActivityRepportByEffetCurrentPageIndex"]) - 1;
            FillPageGrid();
        }
    }

    protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
    {
        // Moves forward only when the stored page is not the last one.
        if ((int)(Session["ActivityRepportByEffetCurrentPageIndex"]) != GVEdition.PageCount - 1)
        {
            Session["ActivityRepportByEffetCurrentPageIndex"] = (int)(Session["ActivityRepportByEffetCurrentPageIndex"]) + 1;
            FillPageGrid();
        }
    }

    protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
    {
        // Jumps to the first page; `FillPageGrid` then selects its first row.
        Session["ActivityRepportByEffetCurrentPageIndex"] = 0;
        FillPageGrid();
    }

    protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
    {
        // Row-level step back within the page, skipped on the first row or when nothing is
        // selected (-1).
        if (GVEdition.SelectedIndex != 0 && GVEdition.SelectedIndex != -1)
            InitializeSession(GVEdition.SelectedIndex - 1);
    }

    protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
    {
        // Row-level step forward; from no selection (-1) with rows present it selects row 0.
        if (GVEdition.SelectedIndex != GVEdition.Rows.Count - 1)
            InitializeSession(GVEdition.SelectedIndex + 1);
    }

    protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
    {
        // Sets the stored page to the last one, skipping the rebind when already there.
        if ((int)(Session["ActivityRepportByEffetCurrentPageIndex"]) != GVEdition.PageCount - 1)
        {
            Session["ActivityRepportByEffetCurrentPageIndex"] = GVEdition.PageCount - 1;
            FillPageGrid();
        }
    }

    private void FillPageGrid()
    {
        // Every page change selects the page's first row and applies the stored page index.
        InitializeSession(0);

        // Same status text rule as `FillGVEdition`: 0-based when empty, 1-based otherwise.
        if (GVEdition.Rows.Count == 0)
            LblStatus.Text = " Page : " + GVEdition.PageIndex.ToString() + " / " + GVEdition.PageCount.ToString();
        else
            LblStatus.Text = " Page : " + (GVEdition.PageIndex + 1).ToString() + " / " + GVEdition.PageCount.ToString();

        FillLblCurrentItem();
    }

    private void FillLblCurrentItem()
    {
        // The numerator is the `GetIndex` result for the selected row plus one; the denominator
        // counts every row in `EditionData`, not just the page.
        if (GVEdition.Rows.Count > 0)
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Objects.Commun.Commun.GetIndex(GVEdition, GVEdition.SelectedIndex) + 1) + " / "
                + EditionData.Rows.Count;
        }
        else
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }
    }

    #endregion
}
