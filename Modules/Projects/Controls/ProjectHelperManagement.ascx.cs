/*
 * Manages which users act as helpers for one intervening user within a project, in a popup driven
 * by Anthem callbacks. ProjectCode and InterveningKey come from the query string on first load,
 * are kept in view state for this page and copied to session. The left list holds the current
 * helpers; the right list holds project users who are not the intervening user, not already
 * helpers and not excluded by the filter box. Each move button writes straight to the database
 * through ProjectManager and then reloads both lists, helpers first, because the candidate list is
 * filtered against them.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Objects.Projects;
using BLL;
using Objects.Users;
using System.Collections.Generic;
using Objects.Commun;

public class Modules_Projects_Controls_ProjectHelperManagement : System.Web.UI.UserControl
{
    #region Controls

    protected Anthem.ImageButton ImgBtnCancel;
    protected Anthem.Panel PnlAuthorization;
    protected Anthem.Label LblHelper;
    protected Anthem.Label LblIntrevening;
    protected Anthem.ListBox LstHelper;
    protected Anthem.ImageButton ImgBtnInterveningSelectDroite;
    protected Anthem.ImageButton ImgBtnInterveningSelectGauche;
    protected AnthemExtensions.FilterTextBox TxtFilterIntervening;
    protected Anthem.ImageButton ImgBtnFilter;
    protected Anthem.ListBox LstIntrevening;
    protected Anthem.Panel PnlBody;
    protected System.Web.UI.WebControls.Panel PnlDetail;

    #endregion

    #region Properties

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
            return (ASP.global_asax)Context.ApplicationInstance;
        }
    }

    /// <summary>
    /// The getter reads only view state, so the value belongs to this page instance; the session
    /// copy written by the setter is not read by this control.
    /// </summary>
    public string ProjectCode
    {
        get
        {
            if (ViewState["Helper_ProjectCode"] != null)
            {
                return ViewState["Helper_ProjectCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            ViewState["Helper_ProjectCode"] = value;
            Session["Helper_ProjectCode"] = value;
        }
    }

    public string InterveningKey
    {
        get
        {
            if (ViewState["Helper_InterveningKey"] != null)
            {
                return ViewState["Helper_InterveningKey"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            ViewState["Helper_InterveningKey"] = value;
            Session["Helper_InterveningKey"] = value;
        }
    }
    #endregion

    #region Page_Load

    protected void Page_Load(object sender, EventArgs e)
    {
        this.AddSabierToControls();
        if (!IsPostBack)
        {
            if (Request.QueryString["ProjectCode"] != null)
            {
                this.ProjectCode = Request.QueryString["ProjectCode"].ToString();
            }
            if (Request.QueryString["InterveningKey"] != null)
            {
                this.InterveningKey = Request.QueryString["InterveningKey"].ToString();
            }
            this.InitializeGlobalisation();
            // Helpers must be loaded before candidates, because FillLstIntervening leaves out
            // anything already in LstHelper.
            this.FillLstHelper();
            this.FillLstIntervening();
        }
    }
    #endregion

    #region Procedures

    /// <summary>
    /// Rebuilds the helper list from the stored helpers of this intervening user and sorts it
    /// through Commun.SortLst; AutoUpdateAfterCallBack keeps it re-rendered on each callback.
    /// </summary>
    private void FillLstHelper()
    {
        List<ProjectHelper> oProjectHelperSingleList = new List<ProjectHelper>();
        oProjectHelperSingleList = ProjectManager.ProjectHelperList("InterveningKey", ProjectCode, InterveningKey, "", Profile.Culture);

        LstHelper.Items.Clear();
        foreach (ProjectHelper oProjectHelper in oProjectHelperSingleList)
        {
            ListItem li = new ListItem(oProjectHelper.HelperName, oProjectHelper.HelperKey);
            LstHelper.Items.Add(li);
        }
        Commun.SortLst(this.LstHelper, true);
        LstHelper.AutoUpdateAfterCallBack = true;
    }

    /// <summary>
    /// Lists the project's users for the ProjectHelper key, leaving out the intervening user,
    /// anyone already in LstHelper (matched on both name and key) and any user for whom
    /// Commun.IsEquals returns true against the filter box. The Flag set on each User serves only
    /// this decision.
    /// </summary>
    private void FillLstIntervening()
    {
        List<User> oUserSingleList = new List<User>();
        oUserSingleList = UserManager.UsersList("ProjectHelper", ProjectCode, Profile.Culture);

        LstIntrevening.Items.Clear();
        foreach (User oUser in oUserSingleList)
        {
            ListItem li = new ListItem(oUser.InterveningName, oUser.InterveningKey);
            oUser.Flag = true;

            if (Commun.IsEquals(this.TxtFilterIntervening, oUser.InterveningName))
                oUser.Flag = false;

            if (oUser.InterveningKey != InterveningKey && !LstHelper.Items.Contains(li) && oUser.Flag)
                LstIntrevening.Items.Add(li);
        }
        Commun.SortLst(this.LstIntrevening, true);
        LstIntrevening.AutoUpdateAfterCallBack = true;
    }

    #endregion

    #region Events

    private void AddSabierToControls()
    {
        Commun.AddSurvol(ImgBtnCancel);
        Commun.AddSurvol(ImgBtnInterveningSelectGauche);
        Commun.AddSurvol(ImgBtnInterveningSelectDroite);
    }

    private void InitializeGlobalisation()
    {
        ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
        LblHelper.Text = Resources.Projects.MnuHelper;
        LblIntrevening.Text = Resources.Projects.LblIntervening;
        ImgBtnInterveningSelectGauche.ToolTip = Resources.Commun.LblSelectGauche;
        ImgBtnInterveningSelectDroite.ToolTip = Resources.Commun.LblSelectDroite;
    }

    protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
    {
        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();")); //pour fermer la fenêtre
    }

    /// <summary>
    /// Reapplies the filter box by rebuilding only the candidate list.
    /// </summary>
    protected void ImgBtnFilter_Click(object sender, ImageClickEventArgs e)
    {
        FillLstIntervening();
    }

    /// <summary>
    /// Deletes only the helper given by LstHelper.SelectedValue, which is the first selected item;
    /// nothing happens when no helper is selected.
    /// </summary>
    protected void ImgBtnInterveningSelectDroite_Click(object sender, ImageClickEventArgs e)
    {
        if(!string.IsNullOrEmpty(LstHelper.SelectedValue))
        {
            ProjectManager.ProjectHelperDelete("HelperKey", ProjectCode, InterveningKey, LstHelper.SelectedValue);
            FillLstHelper();
            FillLstIntervening();
        }
    }

    /// <summary>
    /// Inserts a helper row for every selected candidate not already a helper, with the current
    /// user and time as creator and modifier. Both lists are reloaded only when at least one row
    /// was inserted.
    /// </summary>
    protected void ImgBtnInterveningSelectGauche_Click(object sender, ImageClickEventArgs e)
    {
        Boolean blnNoSelect = true;
        ProjectHelper oProjectHelperToAdd;
        foreach (ListItem li in LstIntrevening.Items) 
        {
            if (li.Selected && !LstHelper.Items.Contains(li))
            {
                blnNoSelect = false;
                oProjectHelperToAdd = new ProjectHelper();
                oProjectHelperToAdd.ProjectCode = this.ProjectCode;
                oProjectHelperToAdd.InterveningKey = this.InterveningKey;
                oProjectHelperToAdd.HelperKey = li.Value;
                oProjectHelperToAdd.CreatedDate = DateTime.Now;
                oProjectHelperToAdd.CreatedBy = Page.User.Identity.Name;
                oProjectHelperToAdd.ModifiedDate = DateTime.Now;
                oProjectHelperToAdd.ModifiedBy = Page.User.Identity.Name;
                oProjectHelperToAdd.LastUpdate = DateTime.Now;
                ProjectManager.ProjectHelperInsert("Insert", oProjectHelperToAdd);
            }
        }
        if (!blnNoSelect)
        {
            FillLstHelper();
            FillLstIntervening();
        }
    }

    #endregion
}
