/*
 * Shows a filtered, sorted and paged grid of users, and shares the selected user name with
 * connected web parts through IPartageUserName. On first load it copies every user into
 * Session["UserList"], restores the saved filter into the text boxes, and filters that list into
 * CurrentViewList with PrdicateFilter. It then sorts and binds the view. Selection is kept in
 * session as a row-within-page index ("UserCurrentIndex"), a page index ("UserCurrentPageIndex")
 * and the chosen user name ("P_UserName"). InitializeSession is the single place that applies them
 * to the grid. The menu and the row image buttons open new and edit pop-ups, confirm deletes and
 * password resets, and the export button builds report rows from the current view.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using skmMenu;
using Objects.Users;
using Objects.Editions;


using Objects.Commun;
using AnthemExtensions;
using Anthem;
using BLL;


namespace Modules.Users.Controls
{
using Commun = Objects.Commun.Commun;
public partial class Modules_Users_Controls_UserList : UserControl, Objects.Users.IPartageUserName
{
    // Controls built by the compiled control class
    protected Anthem.ImageButton ImgBtnExport;
    /// <summary>
    /// Navigation buttons: Debut and Fin jump to the first and last page, PrevPage and NextPage
    /// move one page, and Prés and Suiv move the selection one row within the page.
    /// </summary>
    protected Anthem.ImageButton ImgBtnDebut;
    protected Anthem.ImageButton ImgBtnPrevPage;
    protected Anthem.ImageButton ImgBtnPrés;
    protected Anthem.ImageButton ImgBtnSuiv;
    protected Anthem.ImageButton ImgBtnNextPage;
    protected Anthem.ImageButton ImgBtnFin;
    protected Anthem.Label LblStatus;
    protected Anthem.Label LblSeparator;
    protected Anthem.Label LblNbrItem;
    protected skmMenu.Menu MUsers;
    protected Anthem.Panel PanelGVUsersMenu;
    protected AnthemExtensions.FilterTextBox TxtFilterUserName;
    protected Anthem.ImageButton ImgBtnFilter1;
    protected AnthemExtensions.FilterTextBox TxtFilterName;
    protected Anthem.ImageButton ImgBtnFilter2;
    protected AnthemExtensions.FilterTextBox TxtFilterProfile;
    protected Anthem.ImageButton ImgBtnFilter3;
    protected AnthemExtensions.FilterTextBox TxtIP;
    protected Anthem.ImageButton ImgBtnFilter4;
    protected AnthemExtensions.FilterTextBox TxtFilterLanguage;
    protected Anthem.ImageButton ImgBtnFilter5;
    protected AnthemExtensions.FilterTextBox TxtFilterTheme;
    protected Anthem.ImageButton ImgBtnFilter6;
    protected AnthemExtensions.FilterTextBox TxtFilterAccesLabel;
    protected Anthem.ImageButton ImgBtnFilter7;
    protected AnthemExtensions.FilterTextBox TxtFilterIsActifLabel;
    protected Anthem.ImageButton ImgBtnFilter8;
    protected AnthemExtensions.FilterTextBox TxtFilterComment;
    protected Anthem.ImageButton ImgBtnFilter9;
    protected Anthem.Panel PnlFilter;
    protected AnthemExtensions.GridView GVUsers;
    /// <summary>
    /// Typed access to the current request's profile; Culture and Theme are read from it for
    /// business-layer calls and row styling.
    /// </summary>
    protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }


    /// <summary>
    /// The filtered and sorted view that the grid is bound to. The getter creates and stores an
    /// empty list when none exists, so later reads return that same instance. The setter stores
    /// whatever reference it is given, such as the new list from FindAll.
    /// </summary>
    public List<User> CurrentViewList
    {
        set
        {
            Session["UserCurrentViewList"] = value;
        }
        get
        {
            if (Session["UserCurrentViewList"] != null)
            {
                return (List<User>)Session["UserCurrentViewList"];
            }
            else
            {
                Session["UserCurrentViewList"] = new List<User>();
                return (List<User>)Session["UserCurrentViewList"];
            }

        }
    }
    /// <summary>
    /// Name of the selected user, shared through the web part connection and used by the edit,
    /// delete and reset actions. It reads as an empty string while nothing has been stored.
    /// </summary>
    public string UserName 
    {
        set 
        {
            Session["P_UserName"] = value;
        }
        get
        {
            if (Session["P_UserName"] != null)                    
            { 
                return Session["P_UserName"].ToString();
            }
            else
            {
                return "";
            }

        } 
    }

    /// <summary>
    /// Provider end of the web part connection; the control itself is the shared object, so
    /// consumers read UserName straight from session-backed state.
    /// </summary>
    [ConnectionProvider("FournisseurConsommateur")]
    public IPartageUserName PartageUserName()
    {
        return this;
    }


    #region Methods

    /// <summary>
    /// Sets localized tooltips and column headers, then shows grid columns 0 and 1 only when the
    /// signed-in user holds an "UPDATE" authorization for the user treatment.
    /// </summary>
    private void InitializeGlobalisation()
    {
        ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter3.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter4.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter5.ToolTip = Resources.Commun.LblFilter;
        ImgBtnFilter6.ToolTip =  Resources.Commun.LblFilter;
        ImgBtnFilter7.ToolTip =  Resources.Commun.LblFilter;
        ImgBtnFilter8.ToolTip =  Resources.Commun.LblFilter;
        ImgBtnFilter9.ToolTip = Resources.Commun.LblFilter;
        // Columns 2 to 10 hold the data fields; the same indexes are reused by the export filter
        // list and the filter labels, so reordering columns means updating those places too.
        GVUsers.Columns[2].HeaderText = Resources.Users.User_LblLogin;
        GVUsers.Columns[3].HeaderText = Resources.Users.UserList_GridLblName;
        GVUsers.Columns[4].HeaderText = Resources.Users.UserList_GridLblProfile;
        GVUsers.Columns[5].HeaderText = Resources.Users.LblIP;
        GVUsers.Columns[6].HeaderText = Resources.Users.UserList_GridLblLanguage;
        GVUsers.Columns[7].HeaderText = Resources.Users.UserList_GridLblTheme;
        GVUsers.Columns[8].HeaderText = Resources.Users.LblAccesConfident;
        GVUsers.Columns[9].HeaderText = Resources.Users.LblUserState;
        GVUsers.Columns[10].HeaderText = Resources.Users.UserList_LblComment;
        ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
        ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
        ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
        ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
        ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
        ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
        ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

        // Hidden first and shown again below only when a matching authorization is found, so a
        // user without "UPDATE" never sees these two columns.
        GVUsers.Columns[0].Visible = false;
        GVUsers.Columns[1].Visible = false;

        List<TreatmentAuthorization> AuthorizationList = new List<TreatmentAuthorization>();

        AuthorizationList = BLL.UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.USERTRAIT, Profile.Culture);

        foreach (TreatmentAuthorization Objectauthorization in AuthorizationList)
        {
            if (Objectauthorization.AuthorizationCode == "UPDATE")
            {
                GVUsers.Columns[0].Visible = true;
                GVUsers.Columns[1].Visible = true;
            }
        }

        // Rebinds so the header text and column visibility take effect on the grid.
        GVUsers.DataBind();
    }

    /// <summary>
    /// Gives each filter, export and navigation image button the hover behaviour from
    /// Commun.AddSurvol; it runs on every request, not just the first.
    /// </summary>
    private void AddSabierToControls()
    {
        Commun.AddSurvol(ImgBtnFilter1);
        Commun.AddSurvol(ImgBtnFilter2);
        Commun.AddSurvol(ImgBtnFilter3);
        Commun.AddSurvol(ImgBtnFilter4);
        Commun.AddSurvol(ImgBtnFilter5);
        Commun.AddSurvol(ImgBtnFilter6);
        Commun.AddSurvol(ImgBtnFilter7);
        Commun.AddSurvol(ImgBtnFilter8);
        Commun.AddSurvol(ImgBtnFilter9);
        Commun.AddSurvol(ImgBtnExport);
        Commun.AddSurvol(ImgBtnSuiv);
        Commun.AddSurvol(ImgBtnPrés);
        Commun.AddSurvol(ImgBtnDebut);
        Commun.AddSurvol(ImgBtnFin);
        Commun.AddSurvol(ImgBtnNextPage);
        Commun.AddSurvol(ImgBtnPrevPage);
    }



    /// <summary>
    /// On first load the order matters. The page size is set before filtering, so SetNewIndexs
    /// divides by the real size. The saved filter is pushed into the boxes before FilterGVUsers
    /// reads those boxes back. The menu is passed for authorization only after FillMenu has added
    /// its items.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        AddSabierToControls();
        if (!Page.IsPostBack)
        {

            // Master list of every user; all filtering works on this copy, and DeleteUser reloads
            // it after a removal.
            Session["UserList"] = UserManager.UsersList("All", "", Profile.Culture);
            // Page size comes from parameter code "03"; a non-numeric value would make
            // Convert.ToInt32 throw.
            GVUsers.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
            
            FillMenu();

            InitializeGlobalisation();

            PositionFilterGVUsers();

            FilterGVUsers();

            Commun.AuthorizationMenuContextuel(MUsers, 4, Commun.USERTRAIT, Page.User.Identity.Name, Profile.Culture);

            
        }
    }

    #region ActionMenu


    /// <summary>
    /// Runs only as the confirmation delegate set up by the "Reset" menu command, so UserName
    /// already holds the selected user. The new password is HTML-encoded before it is shown.
    /// </summary>
    private void ResetPassword()
    {
        MessageManager.Alert("MsgNewPassword", HttpUtility.HtmlEncode(UserManager.ResetPassword(UserName)));
    }

    /// <summary>
    /// Builds a single root menu item with a drop-down image and four sub-items. Their command
    /// names "New", "Edit", "Delete" and "Reset" are the cases handled in MUsers_MenuItemClick.
    /// Session["SitePath"] must be set or ToString throws.
    /// </summary>
    private void FillMenu()
    {
        Commun.SetStyleMnuCmdLeft(MUsers);

        MUsers.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));

        MUsers.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
        MUsers.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuEdit, "Edit"));
        MUsers.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
        MUsers.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Users.MnuResetPassword, "Reset"));

    }



    #endregion

    #region FilterMenu

    /// <summary>
    /// Copies the session filter back into the text boxes when its Flag is set, otherwise blanks
    /// them. Session["UserFilter"] must already hold a User, since the cast and Flag read fail on
    /// null.
    /// </summary>
    private void PositionFilterGVUsers()
    {
        if (((User)Session["UserFilter"]).Flag)
        {
            TxtFilterUserName.Text = ((User)(Session["UserFilter"])).UserName;
            TxtFilterComment.Text = ((User)(Session["UserFilter"])).Comment;
            TxtFilterName.Text = ((User)(Session["UserFilter"])).InterveningName;
            TxtIP.Text = ((User)(Session["UserFilter"])).IP;
            TxtFilterLanguage.Text = ((User)(Session["UserFilter"])).LanguageLabel;
            TxtFilterTheme.Text = ((User)(Session["UserFilter"])).ThemeLabel;
            TxtFilterAccesLabel.Text = ((User)(Session["UserFilter"])).AccesLabel.ToString();
            TxtFilterIsActifLabel.Text = ((User)(Session["UserFilter"])).IsActifLabel;
            TxtFilterProfile.Text = ((User)(Session["UserFilter"])).ProfileLabel;
        }
        else
        {
            TxtFilterUserName.Text = "";
            TxtFilterComment.Text = "";
            TxtFilterName.Text = "";
            TxtIP.Text = "";
            TxtFilterLanguage.Text = "";
            TxtFilterAccesLabel.Text = "";
            TxtFilterIsActifLabel.Text = "";
            TxtFilterProfile.Text = "";
        }
    }

    /// <summary>
    /// Saves every filter box into the session filter and sets Flag, so the next first load
    /// restores the same filter. It then rebuilds CurrentViewList from the master list, sorts it,
    /// and binds and repositions the grid.
    /// </summary>
    private void FilterGVUsers()
    {
        ((User)Session["UserFilter"]).Flag = true;
        ((User)Session["UserFilter"]).UserName = TxtFilterUserName.Text;
        ((User)Session["UserFilter"]).InterveningName = TxtFilterName.Text;
        ((User)Session["UserFilter"]).Comment = TxtFilterComment.Text;
        ((User)Session["UserFilter"]).LanguageLabel = TxtFilterLanguage.Text;
        ((User)Session["UserFilter"]).ThemeLabel = TxtFilterTheme.Text;
        ((User)Session["UserFilter"]).ProfileLabel = TxtFilterProfile.Text;
        ((User)Session["UserFilter"]).AccesLabel = TxtFilterAccesLabel.Text;
        ((User)Session["UserFilter"]).IsActifLabel = TxtFilterIsActifLabel.Text;
        ((User)Session["UserFilter"]).IP = TxtIP.Text;

        

        // FindAll returns a new list, so the master list in Session["UserList"] is never reordered
        // or trimmed by filtering.
        CurrentViewList = ((List<User>)Session["UserList"]).FindAll(PrdicateFilter);

        SortData();

        FillGVUsers();
    }

    /// <summary>
    /// A user is kept only when Commun.IsEquals returns false for all nine box and field pairs; the
    /// first pair that returns true rejects the user.
    /// </summary>
    private bool PrdicateFilter(User ObjUser)
    {
        if (Commun.IsEquals(TxtFilterLanguage, ObjUser.LanguageLabel)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtFilterTheme, ObjUser.ThemeLabel)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtFilterProfile, ObjUser.ProfileLabel)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtFilterName, ObjUser.InterveningName)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtFilterUserName, ObjUser.UserName)) 
        {
            return false;
        }
        if (Commun.IsEquals(TxtFilterComment, ObjUser.Comment)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtIP, ObjUser.IP)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtFilterIsActifLabel, ObjUser.IsActifLabel)) 
        {
            return false;
        }

        if (Commun.IsEquals(TxtFilterAccesLabel, ObjUser.AccesLabel)) 
        {
            return false;
        }
        
        return true;
    }

    #endregion

    #region DataDisplay

    /// <summary>
    /// Binds the current view and flags the grid for redraw after an Anthem callback; without
    /// UpdateAfterCallBack the client would keep the old rows.
    /// </summary>
    private void BindData()
    {
        GVUsers.DataSource = CurrentViewList;
        GVUsers.DataBind();

        GVUsers.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// Binds the view, finds the selected user's new row and page from UserName, then applies them
    /// to the grid. For example, with page size 10 and the user at position 23, the grid shows page
    /// 2, row 3.
    /// </summary>
    private void FillGVUsers()
    {
        BindData();

        SetNewIndexs();

        InitializeSession((int)Session["UserCurrentIndex"]);

        FillLblCurrentItem();
    }

    /// <summary>
    /// Linear search of the visible rows for a cell 1 text equal to DataKey. There is no break, so
    /// the last match wins; -1 means no visible row matched.
    /// </summary>
    private int GetIndex(string DataKey)
    {
        int index = -1;

        for (int i = 0; i < GVUsers.Rows.Count; i++)
        {
            if (GVUsers.Rows[i].Cells[1].Text.Equals(DataKey))
            {
                index = i;
            }
        }

        return index;
    }

    /// <summary>
    /// Reads cell 1 of a visible row; index must be within the current page's rows or the indexer
    /// throws.
    /// </summary>
    private string GetDataKey(int index)
    {
        return (GVUsers.Rows[index].Cells[1].Text);
    }

    /// <summary>
    /// Indexes CurrentViewList directly, so the index is a position in the whole view, not a row
    /// within the page.
    /// </summary>
    private string GetUserName(int index)
    {
        return CurrentViewList[index].UserName;
    }



    /// <summary>
    /// Per row, adds the edit and delete tooltips to cells 0 and 1, hover attributes styled by the
    /// profile theme, and the image button arguments.
    /// </summary>
    protected void GVUsers_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        Commun.AddToolTipToRow(e, 0, 1, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);

        Commun.RowAddAttributesSurvole(e, this, Page, Profile.Theme);

        Commun.AddImagesArguments(e);
    }

    /// <summary>
    /// Applies a row index and the session page index to the grid, rebinds, and then reads the
    /// selected data key into UserName. An index at or past the previous row count falls back to 0.
    /// For example, value 12 with 10 rows selects row 0. Both session index keys must already hold
    /// ints, since unboxing null throws.
    /// </summary>
    private void InitializeSession(int value)
    {
        if (value >= GVUsers.Rows.Count)
        {
            value = 0;
        }

        GVUsers.SelectedIndex = value;

        Session["UserCurrentIndex"] = value;

        // A stored page index that is no longer valid, for example after filtering shrinks the
        // view, is replaced by the grid's current page instead of being applied.
        if ((int)Session["UserCurrentPageIndex"] < GVUsers.PageCount)
        {
            GVUsers.PageIndex = (int)Session["UserCurrentPageIndex"];
        }
        else
        {
            Session["UserCurrentPageIndex"] = GVUsers.PageIndex;
        }

        // Rebinding is needed so the new PageIndex and SelectedIndex take effect before
        // SelectedDataKey is read.
        BindData();

        if (GVUsers.SelectedDataKey != null)
        {
            UserName = GVUsers.SelectedDataKey["UserName"].ToString();
        }
        else
        {
            UserName = "";
        }

        FillLblCurrentItem();
    }

    /// <summary>
    /// Runs as a confirmation delegate with UserName set to the user to delete. It clears the view,
    /// deletes the user, reloads the master list and re-filters.
    /// </summary>
    private void DeleteUser()
    {
        Objects.Users.User UserCurrent = new Objects.Users.User();

        UserCurrent = UserManager.UsersGet("UserName", UserName, Profile.Culture);

        CurrentViewList.Clear();

        UserManager.UseresDelete("Delete", UserName);

        Session["UserList"] = UserManager.UsersList("All", "", Profile.Culture);

        // Moves the selection back one row so it lands next to the removed row. SetNewIndexs will
        // not find the deleted name, so this decremented value is the one FilterGVUsers applies.
        if ((int)Session["UserCurrentIndex"] > 0)
        {
            Session["UserCurrentIndex"] = ((int)(Session["UserCurrentIndex"])) - 1;
        }

        FilterGVUsers();
    }

    #endregion

    #region Editions

    /// <summary>
    /// Export uses CurrentViewList, so the report holds exactly the filtered and sorted rows, not
    /// the master list. The option window opens only when there is at least one row; otherwise an
    /// empty-data message is shown.
    /// </summary>
    protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
    {
        List<EditionData> ListData = UsersListEdition(CurrentViewList);

        List<EditionFilter> ListFilter = LstUsersFilter();

        Edition.InitDataExport(GetTitle(), ListData, ListFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());


        // The grid instance is kept in session for the export option page opened below.
        Session["GridView"] = this.GVUsers;

        if (ListData.Count != 0)
        {
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        else
        {
            MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }
    }

    /// <summary>
    /// Clears the user's temporary files, then names the export after the user and the page title
    /// text after its last colon, skipping the colon and the following space. For example, title
    /// "Users : List" for user "jo" gives "jo_List".
    /// </summary>
    private string GetFileName()
    {
        Commun.ClearTemp(Page.User.Identity.Name);

        return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
    }

    /// <summary>
    /// Physical path of the report template under the site path; Session["SitePath"] must be set.
    /// </summary>
    private string GetPath()
    {
        return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Users/UsersList.rpt");
    }

    /// <summary>
    /// Report title is the label stored under key code USERTRAIT + "01" in the "SIMEDITION"
    /// references, in the profile culture.
    /// </summary>
    private string GetTitle()
    {
        string strKeyCode = Commun.USERTRAIT + "01";

        return CommunManager.ReferencesGetLabel("KeyCode", strKeyCode, "SIMEDITION", Profile.Culture);
    }

    /// <summary>
    /// Pairs each data column header with its filter text for the report. The entries follow column
    /// order 2 to 10, and the theme column entry always has an empty value.
    /// </summary>
    private List<EditionFilter> LstUsersFilter()
    {
        List<EditionFilter> ListFilter = new List<EditionFilter>();

        ListFilter.Add(new EditionFilter(GVUsers.Columns[2].HeaderText, TxtFilterUserName.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[3].HeaderText, TxtFilterName.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[4].HeaderText, TxtFilterProfile.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[5].HeaderText, TxtIP.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[6].HeaderText, TxtFilterLanguage.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[7].HeaderText, ""));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[8].HeaderText, TxtFilterAccesLabel.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[9].HeaderText, TxtFilterIsActifLabel.Text));
        ListFilter.Add(new EditionFilter(GVUsers.Columns[10].HeaderText, TxtFilterComment.Text));

        return ListFilter;
    }

    /// <summary>
    /// Maps each user to one report row. DataField1 to DataField9 follow grid columns 2 to 10 in
    /// order, and DataField10 carries the current profile theme on every row.
    /// </summary>
    public List<EditionData> UsersListEdition(List<User> lstData)
    {
        List<EditionData> ListData = new List<EditionData>();
        EditionData Data;

        foreach (User ObjData in lstData)
        {
            Data = new EditionData();

            Data.DataField1 = ObjData.UserName;
            Data.DataField2 = ObjData.InterveningName;
            Data.DataField3 = ObjData.ProfileLabel;
            Data.DataField4 = ObjData.IP;
            Data.DataField5 = ObjData.LanguageLabel;
            Data.DataField6 = ObjData.ThemeLabel;
            Data.DataField7 = ObjData.AccesLabel;
            Data.DataField8 = ObjData.IsActifLabel;
            Data.DataField9 = ObjData.Comment;

            Data.DataField10 = Profile.Theme;

            ListData.Add(Data);
        }

        return ListData;
    }

    /// <summary>
    /// Builds the HTML filter summary for the export. Empty user name, name, IP and comment boxes
    /// show the localized "all" label. Profile, language, access and state show their raw text even
    /// when empty, and the theme header has no value. Values are HTML-encoded; headers are inserted
    /// as they are.
    /// </summary>
    private string GetFilterLabel()
    {
        string Dynamix = "";

        string Username = TxtFilterUserName.Text;
        string InterveningName = TxtFilterName.Text;
        string IP = TxtIP.Text;
        string Comment = TxtFilterComment.Text;

        if (TxtFilterUserName.Text.Equals(""))
        {
            Username = Resources.Commun.FilterAll;
        }

        if (TxtFilterName.Text.Equals(""))
        {
            InterveningName = Resources.Commun.FilterAll;
        }

        if (TxtIP.Text.Equals(""))
        {
            IP = Resources.Commun.FilterAll;
        }

        if (TxtFilterComment.Text.Equals(""))
        {
            Comment = Resources.Commun.FilterAll;
        }


        Dynamix = "<span style='color: #993333'><strong> " + GVUsers.Columns[2].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(Username) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[3].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(InterveningName) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[4].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(TxtFilterProfile.Text) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[5].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(IP) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[6].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(TxtFilterLanguage.Text) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[7].HeaderText + "</strong></span> :" +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[8].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(TxtFilterAccesLabel.Text) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[9].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(TxtFilterIsActifLabel.Text) +
                  "<span style='color: #993333'><strong> " + GVUsers.Columns[10].HeaderText + "</strong></span> :" + HttpUtility.HtmlEncode(Comment);

        return Dynamix;
    }

    /// <summary>
    /// Same summary as GetFilterLabel in plain text for PDF output, with no markup and no encoding;
    /// the theme header again has no value.
    /// </summary>
    private string GetFilterLabelForPDF()
    {
        string Dynamix = "";
        string Username = TxtFilterUserName.Text;
        string InterveningName = TxtFilterName.Text;
        string IP = TxtIP.Text;
        string Comment = TxtFilterComment.Text;

        if (TxtFilterUserName.Text.Equals(""))
        {
            Username = Resources.Commun.FilterAll;
        }

        if (TxtFilterName.Text.Equals(""))
        {
            InterveningName = Resources.Commun.FilterAll;
        }

        if (TxtIP.Text.Equals(""))
        {
            IP = Resources.Commun.FilterAll;
        }

        if (TxtFilterComment.Text.Equals(""))
        {
            Comment = Resources.Commun.FilterAll;
        }


        Dynamix = " " + GVUsers.Columns[2].HeaderText + " :" + Username +
                  " " + GVUsers.Columns[3].HeaderText + " :" + InterveningName +
                  " " + GVUsers.Columns[4].HeaderText + " :" + TxtFilterProfile.Text +
                  " " + GVUsers.Columns[5].HeaderText + " :" + IP +
                  " " + GVUsers.Columns[6].HeaderText + " :" + TxtFilterLanguage.Text +
                  " " + GVUsers.Columns[7].HeaderText + " : " +
                  GVUsers.Columns[8].HeaderText + " :" + TxtFilterAccesLabel.Text +
                  " " + GVUsers.Columns[9].HeaderText + " :" + TxtFilterIsActifLabel.Text +
                  " " + GVUsers.Columns[10].HeaderText + " :" + Comment;

        return Dynamix;
    }

    #endregion

    #region EventHandlers

    #region ActionMenu

    /// <summary>
    /// Handles the four menu commands. Edit, Delete and Reset first copy the selected row's key
    /// into UserName and show a "must select" alert when nothing is selected. Delete refuses the
    /// signed-in user and the account named "admin". Delete and Reset run their action only through
    /// a confirmation delegate.
    /// </summary>
    protected void MUsers_MenuItemClick(object sender, MenuItemClickEventArgs e)
    {
        switch (e.CommandName)
        {
            case "New":
                // Opens the new-user window by writing a script block straight into the response.
                Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserNew.aspx\",'AddUser','left=300,top=150,width=329,height=525,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                break;

            case "Edit":
                if (GVUsers.SelectedDataKey != null)
                {
                    UserName = GVUsers.SelectedDataKey["UserName"].ToString();
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserEdit.aspx?UserName=" + UserName + "\",'EditUser','left=300,top=150,width=329,height=525,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                }
                else
                {
                    MessageManager.AlertPost("MsgMustSelectUser");
                }
                break;

            case "Delete":
                if (GVUsers.SelectedDataKey != null)
                {
                    UserName = GVUsers.SelectedDataKey["UserName"].ToString();

                    if (!UserName.Equals(Page.User.Identity.Name))
                    {
                        if (!UserName.Equals("admin"))
                        {
                            BLL.Delegate ObjDelegate = new BLL.Delegate(DeleteUser);
                            // "#1" in the localized message is replaced by the user name;
                            // DeleteUser runs only if the confirmation is accepted.
                            MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", UserName), ObjDelegate);
                        }
                        else
                        {
                            MessageManager.AlertPost("MsgDeniedDeleteAdmin");
                        }
                    }
                    else
                    {
                        MessageManager.AlertMsgPost(Resources.Messages.LblDeniedDeleteCurrentUser);
                    }
                }
                else
                {
                    MessageManager.AlertPost("MsgMustSelectUser");
                }
                break;

            case "Reset":
                if (GVUsers.SelectedDataKey != null)
                {
                    UserName = GVUsers.SelectedDataKey["UserName"].ToString();
                    BLL.Delegate ObjDelegate = new BLL.Delegate(ResetPassword);
                    MessageManager.ConfirmPost(Resources.Messages.MsgConfirmResetPassword.Replace("#1", UserName), ObjDelegate);
                }
                else
                {
                    MessageManager.AlertPost("MsgMustSelectUser");
                }
                break;
        }
    }



    #endregion

    /// <summary>
    /// FillGVUsers first restores the grid to the previously selected user. InitializeSession then
    /// applies the newly clicked row, so the new index wins.
    /// </summary>
    protected void GVUsers_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
    {
        FillGVUsers();

        InitializeSession(e.NewSelectedIndex);
    }

    /// <summary>
    /// Reacts only to clicks within the top-left 15×15 pixels of the image. The button's
    /// CommandArgument is taken as the row index and selected before the edit window opens for that
    /// user.
    /// </summary>
    protected void Row_Editing(object sender, ImageClickEventArgs e)
    {
        Anthem.ImageButton ImgBtnLink = (Anthem.ImageButton)sender;

        if (e.X < 15 && e.Y < 15)
        {
            if (ImgBtnLink != null)
            {
                InitializeSession(Convert.ToInt32(ImgBtnLink.CommandArgument));

                Anthem.Manager.AddScriptForClientSideEval(String.Format("gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Users/WebUI/UserEdit.aspx?UserName=" + UserName + "\",'EditUser','left=300,top=150,width=329,height=525,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
            }
        }
    }

    /// <summary>
    /// Same 15-pixel click area and row selection as Row_Editing. It then uses the same self and
    /// "admin" guards as the menu Delete, through the non-Post message variants.
    /// </summary>
    protected void Row_Deleting(object sender, ImageClickEventArgs e)
    {
        Anthem.ImageButton ImgBtnLink = (Anthem.ImageButton)sender;

        string RowPos = "";

        if (e.X < 15 && e.Y < 15)
        {
            if (ImgBtnLink != null)
            {
                InitializeSession(Convert.ToInt32(ImgBtnLink.CommandArgument));

                RowPos = UserName;

                if (!RowPos.Equals(Page.User.Identity.Name))
                {
                    if (!RowPos.Equals("admin"))
                    {
                        BLL.Delegate ObjDelegate = new BLL.Delegate(DeleteUser);
                        MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", RowPos), ObjDelegate);
                    }
                    else
                    {
                        MessageManager.Alert("MsgDeniedDeleteAdmin");
                    }
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.LblDeniedDeleteCurrentUser);
                }
            }
        }
    }

    /// <summary>
    /// Applies the boxes as a new filter and selects the first row of the page.
    /// </summary>
    protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
    {
        FilterGVUsers();

        InitializeSession(0);
    }

    /// <summary>
    /// Steps back one page unless already on page 0; FillPageGrid then selects the first row of
    /// that page.
    /// </summary>
    protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
    {
        if (((int)Session["UserCurrentPageIndex"]) != 0)
        {
            Session["UserCurrentPageIndex"] = ((int)(Session["UserCurrentPageIndex"])) - 1;
            FillPageGrid();
        }
    }

    /// <summary>
    /// Steps forward unless already on the last page (PageCount - 1).
    /// </summary>
    protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
    {
        if ((int)Session["UserCurrentPageIndex"] != (GVUsers.PageCount - 1))
        {
            Session["UserCurrentPageIndex"] = ((int)(Session["UserCurrentPageIndex"])) + 1;
            FillPageGrid();
        }
    }

    /// <summary>
    /// Always goes to page 0, even when already there, so the selection also resets to the first
    /// row.
    /// </summary>
    protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
    {
        Session["UserCurrentPageIndex"] = 0;
        FillPageGrid();
    }

    /// <summary>
    /// Moves the selection up one row within the page; nothing happens on the first row or when
    /// nothing is selected (-1).
    /// </summary>
    protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
    {
        if((GVUsers.SelectedIndex != 0) && (GVUsers.SelectedIndex != -1))
        {
            InitializeSession(GVUsers.SelectedIndex - 1);
        }
    }

    /// <summary>
    /// Moves the selection down one row within the page unless it is on the last visible row; with
    /// no rows, -1 equals Count - 1, so nothing moves.
    /// </summary>
    protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
    {
        if (GVUsers.SelectedIndex != GVUsers.Rows.Count - 1)
        {
            InitializeSession(GVUsers.SelectedIndex + 1);
        }
    }

    /// <summary>
    /// Jumps to the last page unless already there.
    /// </summary>
    protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
    {
        if ((int)Session["UserCurrentPageIndex"] != (GVUsers.PageCount - 1))
        {
            Session["UserCurrentPageIndex"] =  GVUsers.PageCount - 1;
            FillPageGrid();
        }
    }
    
    /// <summary>
    /// Applies the session page index with row 0 selected and refreshes the page and item labels;
    /// an empty grid shows the zero-based page index, so it reads page 0.
    /// </summary>
    private void FillPageGrid()
    {
        InitializeSession(0);
        if (GVUsers.Rows.Count == 0)
        {
            LblStatus.Text = " Page : " + GVUsers.PageIndex + " / " + GVUsers.PageCount;
        }
        else
        {
            LblStatus.Text = " Page : " + (GVUsers.PageIndex + 1) + " / " + GVUsers.PageCount;
        }
        FillLblCurrentItem();
    }
    
    
    /// <summary>
    /// Shows the item position as one plus Commun.GetIndex for the selected row, over the size of
    /// the whole filtered view, or "0 / 0" when the page has no rows. Page numbers are shown
    /// one-based, except for an empty grid.
    /// </summary>
    private void FillLblCurrentItem()
    {
        if (GVUsers.Rows.Count > 0)
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " + (Commun.GetIndex(GVUsers, GVUsers.SelectedIndex) + 1) + " / " + CurrentViewList.Count;
        }
        else
        {
            LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";
        }

        if (GVUsers.Rows.Count == 0)
        {
            LblStatus.Text = " Page : " + GVUsers.PageIndex + " / " + GVUsers.PageCount;
        }
        else
        {
            LblStatus.Text = " Page : " + (GVUsers.PageIndex + 1) + " / " + GVUsers.PageCount;
        }
    }

    #region SortExpression


    /// <summary>
    /// Matches the user whose name equals the selected UserName; used to find that user's position
    /// after filtering or sorting.
    /// </summary>
    private bool PrdicateKey(User objUser)
    {
        if (objUser.UserName == UserName)
        {
            return true;
        }
        return false;
    }



    /// <summary>
    /// Turns the selected user's position in the whole view into a row and a page. For example,
    /// position 23 with page size 10 gives row 3 on page 2. When the user is absent the session
    /// values are left unchanged, and a zero PageSize would throw on the division.
    /// </summary>
    public void SetNewIndexs()
    {
        int FindIndex = CurrentViewList.FindIndex(PrdicateKey);

        if (FindIndex != -1)
        {
            Session["UserCurrentIndex"] = FindIndex % GVUsers.PageSize;
            Session["UserCurrentPageIndex"] = FindIndex / GVUsers.PageSize;
        }
    }

    /// <summary>
    /// Sorts CurrentViewList in place with the direction and column kept in the session filter, so
    /// sort order survives filtering and later requests.
    /// </summary>
    private void SortData()
    {
        CurrentViewList.Sort(new UserCollection(((User)Session["UserFilter"]).SortDirection, ((User)Session["UserFilter"]).SortColumn));
    }

    /// <summary>
    /// Any header click flips the stored direction, whichever column it is on, then records the
    /// clicked column. The view is re-sorted and rebound, and the selection follows the same user
    /// to their new row and page.
    /// </summary>
    protected void GVUsers_Sorting(object sender, GridViewSortEventArgs e)
    {
        if (((User)Session["UserFilter"]).SortDirection.Equals(SortDirection.Ascending.ToString()))
        {
            ((User)Session["UserFilter"]).SortDirection = SortDirection.Descending.ToString();
        }
        else
        {
            ((User)Session["UserFilter"]).SortDirection = SortDirection.Ascending.ToString();
        }


        ((User)Session["UserFilter"]).SortColumn = e.SortExpression;

        SortData();

        BindData();

        SetNewIndexs();
        InitializeSession((int)Session["UserCurrentIndex"]);
    }

    #endregion

    #endregion

    #endregion
}
}
