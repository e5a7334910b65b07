/*
 * Edits a named selection tied to an edition treatment in a popup window. The user picks a
 * selection type, moves projects, coordinators or educators from a source list into the chosen
 * lists, names the selection, picks authorized users and saves. State shared across requests lives
 * in session: the edition number, the selection code and the header object built from them, and
 * changing either key to a new value rebuilds the header. The first load reads the query string,
 * builds both dropdowns, restores a saved selection and fills the source lists. Later callbacks
 * move items and rederive the dependent lists from patient responsibilities. Saving copies every
 * list box into the header, persists it, reloads the opener window and closes this one.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.Common;
using Objects.Editions;

namespace Modules.Editions.Controls
{
public class Modules_Editions_Controls_Selection : System.Web.UI.UserControl
{
    /// <summary>
    /// Controls declared in the markup. In every list box, an item's value holds the code or key
    /// and its text holds the display label, and the save and lookup code relies on that split.
    /// </summary>
    protected System.Web.UI.WebControls.Label LblEditionTitile;
    protected Anthem.Panel PnlMenuSelection;
    protected Anthem.Label LblProject;
    protected Anthem.Label LblCordinator;
    protected Anthem.Label LblEducator;
    protected Anthem.DropDownList DrpSelectionType;
    protected Anthem.ListBox LstProject;
    protected Anthem.ListBox LstCordinator;
    protected Anthem.ListBox LstEducator;
    protected Anthem.ImageButton ImgBtnSelectDroite;
    protected Anthem.ImageButton ImgBtnSelectGauche;
    protected Anthem.ListBox LstSelection;
    protected Anthem.Panel Pnl1;
    protected System.Web.UI.WebControls.Label LblTitle;
    protected Anthem.TextBox TxtTitle;
    protected Anthem.ImageButton ImgBtnSave;
    protected Anthem.Panel PnlFooterSelection;
    protected System.Web.UI.WebControls.Label LblAuthorizedUser;
    protected Anthem.DropDownList DrpFunction;
    protected Anthem.ListBox LstAuthorizedUser;
    protected Anthem.ImageButton ImgBtnUserSelectDroite;
    protected Anthem.ImageButton ImgBtnUserSelectGauche;
    protected Anthem.ListBox LstUsers;
    protected Anthem.Panel Pnl2;
    protected Anthem.Panel PnlAuthorizedUser;

	/// <summary>
	/// Typed view of the current profile, used for its Culture in every lookup.
	/// </summary>
	protected ProfileCommon Profile { get { return (ProfileCommon)this.Context.Profile; } }

	protected ASP.global_asax ApplicationInstance
	{
		get { return (ASP.global_asax)this.Context.ApplicationInstance; }
	}

    /// <summary>
    /// Session flag. The first read stores and returns false, so it is never null afterwards. Save
    /// sets it to true once a selection has been written.
    /// </summary>
    public bool ClearData
    {
        get
        {
            if (Session["ClearData"] != null)
            {
                return (bool)Session["ClearData"];
            }
            else
            {
                Session["ClearData"] = false;
                return (bool)Session["ClearData"];
            }
        }
        set
        {
            Session["ClearData"] = value;
        }
    }

    /// <summary>
    /// Session-held header for the selection being edited. It is built lazily from the current
    /// EditionNumTreat and SelectionCode, so both must already hold their final values before the
    /// first read in a session, or the header is built from empty keys.
    /// </summary>
    public Objects.Editions.EditSelectionHeader Objesh 
    {
        get 
        {
            if (Session["Objesh"] != null)
            {
                return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
            }
            else
            {
                // Created only when absent. An existing header is reused until one of the two key
                // setters replaces it.
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
                return (Objects.Editions.EditSelectionHeader)Session["Objesh"];
            }
        }
        set
        {
            Session["Objesh"] = value;
        }
    }
    /// <summary>
    /// Edition treatment number kept in session. It reads as an empty string when unset, which
    /// matches no case in FillDrpSelectionType.
    /// </summary>
    public string EditionNumTreat
    {
        get
        {
            if (Session["EditionNumTreat"] != null)
            {
                return Session["EditionNumTreat"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            // The header is rebuilt only when an existing value changes. On the first set the
            // stored value is null, so nothing is rebuilt and any header already in session is
            // kept.
            if ((Session["EditionNumTreat"] != null) && (Session["EditionNumTreat"].ToString() != value))
            {
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", value, SelectionCode, this.Page.User.Identity.Name, Profile.Culture);
            }
            Session["EditionNumTreat"] = value;
        }
    }
    /// <summary>
    /// Selection code kept in session. An empty string means no saved selection, and Save uses "0"
    /// for an untitled one.
    /// </summary>
    public string SelectionCode
    {
        get
        {
            if (Session["SelectionCode"] != null)
            {
                return Session["SelectionCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            // Same rule as EditionNumTreat. For example, going from "12" to "0" replaces the
            // header with one built for code "0", while the first assignment in a session leaves
            // the header alone.
            if ((Session["SelectionCode"] != null) && (Session["SelectionCode"].ToString() != value))
            {
                Session["Objesh"] = new Objects.Editions.EditSelectionHeader("SelectionCode", EditionNumTreat, value, this.Page.User.Identity.Name, Profile.Culture);
            }
            Session["SelectionCode"] = value; 
        }
    }

    /// <summary>
    /// Applies the shared AddSurvol helper to all five image buttons. Page_Load calls it before the
    /// IsPostBack check, so it runs on every request.
    /// </summary>
    private void AddSabierToControls()
    {
        Objects.Commun.Commun.AddSurvol(ImgBtnUserSelectDroite);
        Objects.Commun.Commun.AddSurvol(ImgBtnUserSelectGauche);
        Objects.Commun.Commun.AddSurvol(ImgBtnSelectDroite);
        Objects.Commun.Commun.AddSurvol(ImgBtnSelectGauche);
        Objects.Commun.Commun.AddSurvol(ImgBtnSave);
    }

    /// <summary>
    /// Sets labels and tooltips from resources. The title label is looked up from the MNUTREAT
    /// reference by EditionNumTreat, so it must run after that value is taken from the query
    /// string.
    /// </summary>
    private void InitializeGlobalisation()
    {
        LblEditionTitile.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", EditionNumTreat, "MNUTREAT", Profile.Culture);
        LblProject.Text = Resources.Editions.LblProject;
        LblCordinator.Text = Resources.Editions.LblCoordinator;
        LblEducator.Text = Resources.Editions.LblEducator;
        LblAuthorizedUser.Text = Resources.Editions.LblAuthorizedUsers;
        LblTitle.Text = Resources.Editions.LblSelectionTitle;
        ImgBtnUserSelectGauche.ToolTip = Resources.Editions.LblAddUser;
        ImgBtnUserSelectDroite.ToolTip = Resources.Editions.LblRemoveUsers;
        ImgBtnSelectDroite.ToolTip = Resources.Commun.LblSelectGauche;
        ImgBtnSelectGauche.ToolTip = Resources.Commun.LblSelectDroite;
        ImgBtnSave.ToolTip = Resources.Editions.LblSave;
    }

    /// <summary>
    /// Everything except AddSurvol runs only on the first request. Callbacks rely on the controls'
    /// own state after that.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        AddSabierToControls();
        
		if (!IsPostBack)
		{
            // Empties the chosen lists so no items from the markup or an earlier render survive
            // before BindLsts refills them.
            LstCordinator.Items.Clear();
            LstEducator.Items.Clear();
            LstProject.Items.Clear();
            LstAuthorizedUser.Items.Clear();

            if (Request.QueryString["EditionNumTreat"] != null)
            {
                EditionNumTreat = Request.QueryString["EditionNumTreat"].ToString();
            }
            
            // Must follow the EditionNumTreat assignment, because the title label and the set of
            // selection types both depend on it.
            InitializeGlobalisation();
            FillDrpSelectionType(); 
            FillDrpFunction();

            if (Request.QueryString["SelectionCode"] != null)
            {
                SelectionCode = Request.QueryString["SelectionCode"].ToString();
            }
            else
            {
                // Explicitly blanking the code means that a code left in session from an earlier
                // selection rebuilds the header for a new, empty selection.
                SelectionCode = ""; 
            }

            if (!string.IsNullOrEmpty(SelectionCode))
            {
                // Runs after FillDrpSelectionType, because restoring the saved type needs that
                // value to already exist in the dropdown.
                FillInfo(); 
            }

			// Comes after FillInfo so the source list matches the restored type rather than the
			// dropdown's first item.
			FillLstSelection();

			// Comes last so the users that BindLsts put in LstAuthorizedUser, and the "%" default
			// set by FillDrpFunction, are both in place when the candidate list is filtered.
			FillLstUsers();
		}
    }

    
    /// <summary>
    /// Restores a saved selection into the controls and decides editing rights. Only the header's
    /// creator may edit the title, and the panel Pnl2 shows only for the creator and only when the
    /// title is non-empty.
    /// </summary>
    private void FillInfo()
    {
        if (!string.IsNullOrEmpty(Objesh.SelectionCode))
        {
            // If the saved type is not offered for this edition, neither the type nor the title is
            // restored. The title then stays empty, which hides Pnl2 in the check below.
            if (DrpSelectionType.Items.FindByValue(Objesh.SelectionTypeCode) != null)
            {
                DrpSelectionType.SelectedValue = Objesh.SelectionTypeCode;
                TxtTitle.Text = Objesh.SelectionLabel;
            }

            if ((Objesh.CreatedBy != this.Page.User.Identity.Name) || string.IsNullOrEmpty(TxtTitle.Text))
            {
                Pnl2.Visible = false;
            }
            else
            {
                Pnl2.Visible = true;
            }

            if (Objesh.CreatedBy != this.Page.User.Identity.Name)
            {
                TxtTitle.ReadOnly = true;
            }
            else
            {
                TxtTitle.ReadOnly = false;
            }

            Pnl2.AutoUpdateAfterCallBack = true;
            // The saved projects, coordinators, educators and users are loaded only in this
            // branch, that is, when the header carries a code.
            BindLsts();
        }
        else
        {
            // Header without a code: visibility depends on the title alone, and the title stays
            // editable.
            if (string.IsNullOrEmpty(TxtTitle.Text))
            {
                Pnl2.Visible = false;
            }
            else
            {
                Pnl2.Visible = true;
            }
            TxtTitle.ReadOnly = false;
        }

        TxtTitle.AutoUpdateAfterCallBack = true;
        Pnl2.AutoUpdateAfterCallBack = true;
    }

    /// <summary>
    /// Replaces all four chosen lists with the header's stored entries and sorts each one.
    /// </summary>
    private void BindLsts()
    {
        LstCordinator.Items.Clear(); 
        LstEducator.Items.Clear(); 
        LstProject.Items.Clear(); 
        LstAuthorizedUser.Items.Clear();
        
        foreach (Objects.Editions.EditSelectionDetail p in Objesh.Projects)
        {
            LstProject.Items.Add(new ListItem(p.Label, p.Code));
        }
        foreach (Objects.Editions.EditSelectionDetail c in Objesh.Coordinators)
        {
            LstCordinator.Items.Add(new ListItem(c.Label, c.Code));
        }
        foreach (Objects.Editions.EditSelectionDetail e in Objesh.Educators)
        {
            LstEducator.Items.Add(new ListItem(e.Label, e.Code));
        }
        foreach (Objects.Editions.EditSelectionDetail u in Objesh.Users)
        {
            // The current user is left out of the authorized list. FillLstUsers also excludes
            // them, so they appear in neither list and cannot be moved.
            if (this.Page.User.Identity.Name != u.Code)
            {
                LstAuthorizedUser.Items.Add(new ListItem(u.Label, u.Code));
            }
        }

        Objects.Commun.Commun.SortLst(LstProject, true);
        Objects.Commun.Commun.SortLst(LstCordinator, true);
        Objects.Commun.Commun.SortLst(LstEducator, true);
        Objects.Commun.Commun.SortLst(LstAuthorizedUser, true);
        LstProject.AutoUpdateAfterCallBack = true;
        LstCordinator.AutoUpdateAfterCallBack = true;
        LstEducator.AutoUpdateAfterCallBack = true;
        LstAuthorizedUser.AutoUpdateAfterCallBack = true;
    }

    /// <summary>
    /// Given the type whose list the user controls, clears the other two lists and rebuilds them
    /// from the responsibilities linked to each item left in the controlled list. For example, with
    /// type "02" and coordinators A and B, each coordinator is queried in DistinctProjectEducator
    /// mode, and every project and educator found is added once. For "06", or any other value, no
    /// case matches and the lists are only sorted.
    /// </summary>
    private void EvalLstInfo(string type)
    {
        switch (type)
        {
            case "01":
                LstCordinator.Items.Clear();
                LstEducator.Items.Clear(); 
                foreach (ListItem li in LstProject.Items)
                {
                    List<Objects.Projects.PatientResponsibilitie> lpr = new List<Objects.Projects.PatientResponsibilitie>();
                    lpr = PatientResponsibilitieList("DistinctCordinatorEducator", li.Value, "", "", "", "", "", Profile.Culture);
                    foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                    {
                        ListItem lic = new ListItem();
                        lic.Value = pr.CoordinatorKey;
                        lic.Text = pr.CoordinatorName;
                        // ListItemCollection.Contains compares items by both value and text, so
                        // the same key arriving with a different label would be added a second
                        // time.
                        if (!LstCordinator.Items.Contains(lic))
                        {
                            LstCordinator.Items.Add(lic);
                        }

                        ListItem lie = new ListItem(); 
                        lie.Value = pr.EducatorKey;
                        lie.Text = pr.EducatorName;
                        if (!LstEducator.Items.Contains(lie))
                        {
                            LstEducator.Items.Add(lie);
                        }
                    }
                }
                break;
            case "02":
                LstProject.Items.Clear();
                LstEducator.Items.Clear(); 
                foreach (ListItem li in LstCordinator.Items)
                {
                    List<Objects.Projects.PatientResponsibilitie> lpr = new List<Objects.Projects.PatientResponsibilitie>();
                    lpr = PatientResponsibilitieList("DistinctProjectEducator", "", "", "", "", "", li.Value, Profile.Culture);
                    foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                    {
                        ListItem lip = new ListItem();
                        lip.Value = pr.ProjectCode;
                        // Each project label costs a separate ProjectsGet call, so the number of
                        // lookups grows with the number of responsibilities returned.
                        lip.Text = BLL.ProjectManager.ProjectsGet("ProjectCode", pr.ProjectCode, "", Profile.Culture).ProjectLabel; ;
                        if (!LstProject.Items.Contains(lip))
                        {
                            LstProject.Items.Add(lip);
                        }

                        ListItem lie = new ListItem();
                        lie.Value = pr.EducatorKey;
                        lie.Text = pr.EducatorName;
                        if (!LstEducator.Items.Contains(lie))
                        {
                            LstEducator.Items.Add(lie);
                        }
                    }
                }
                break;
            case "03":
                // Type "03": educators drive the other two lists, and the educator key goes in the
                // sixth argument rather than the seventh, coordinator, argument.
                LstProject.Items.Clear();
                LstCordinator.Items.Clear(); 
                foreach (ListItem li in LstEducator.Items)
                {
                    List<Objects.Projects.PatientResponsibilitie> lpr = new List<Objects.Projects.PatientResponsibilitie>();
                    lpr = PatientResponsibilitieList("DistinctProjectCordinator", "", "", "", "", li.Value, "", Profile.Culture);
                    foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                    {
                        ListItem lip = new ListItem();
                        lip.Value = pr.ProjectCode;
                        lip.Text = BLL.ProjectManager.ProjectsGet("ProjectCode", pr.ProjectCode, "", Profile.Culture).ProjectLabel; ;
                        if (!LstProject.Items.Contains(lip))
                        {
                            LstProject.Items.Add(lip);
                        }

                        ListItem lic = new ListItem();
                        lic.Value = pr.CoordinatorKey;
                        lic.Text = pr.CoordinatorName;
                        if (!LstCordinator.Items.Contains(lic))
                        {
                            LstCordinator.Items.Add(lic);
                        }
                    }
                }
                break;
        }
        
        Objects.Commun.Commun.SortLst(LstProject, true);
        Objects.Commun.Commun.SortLst(LstCordinator, true);
        Objects.Commun.Commun.SortLst(LstEducator, true);
        LstProject.AutoUpdateAfterCallBack = true;
        LstCordinator.AutoUpdateAfterCallBack = true;
        LstEducator.AutoUpdateAfterCallBack = true;
    }

    /// <summary>
    /// Decides which selection types and which chosen lists each edition offers. For example,
    /// "0505" offers "01" and "02" and hides the educator list, while "0507" offers only "06" with
    /// projects alone. An edition code with no case leaves the dropdown empty and the visibility of
    /// the lists unchanged.
    /// </summary>
    private void FillDrpSelectionType()
    {
        DrpSelectionType.Items.Clear(); 
        switch (EditionNumTreat)
        {
            case "0501":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                DrpSelectionType.Items.Add(new ListItem("", "03"));
                LstProject.Visible = true; 
                LstCordinator.Visible = true;
                LstEducator.Visible = true; 
                break;
            case "0502":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                DrpSelectionType.Items.Add(new ListItem("", "03"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = true;
                break;
            case "0503":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                DrpSelectionType.Items.Add(new ListItem("", "03"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = true;
                break;
            case "0504":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                DrpSelectionType.Items.Add(new ListItem("", "03"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = true;
                break;
            case "0505":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = false;
                break;
            case "0506":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = false;
                break;
            case "0507":
                DrpSelectionType.Items.Add(new ListItem("", "06"));
                LstProject.Visible = true;
                LstCordinator.Visible = false;
                LstEducator.Visible = false;
                break;
            case "0508":
                DrpSelectionType.Items.Add(new ListItem("", "06"));
                LstProject.Visible = true;
                LstCordinator.Visible = false;
                LstEducator.Visible = false;
                break;
            case "0509":
                DrpSelectionType.Items.Add(new ListItem("", "06"));
                LstProject.Visible = true;
                LstCordinator.Visible = false;
                LstEducator.Visible = false;
                break;
            case "0510":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = false;
                break;
            case "0511":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                DrpSelectionType.Items.Add(new ListItem("", "03"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = true;
                break;
            case "0512":
                DrpSelectionType.Items.Add(new ListItem("", "01"));
                DrpSelectionType.Items.Add(new ListItem("", "02"));
                DrpSelectionType.Items.Add(new ListItem("", "03"));
                LstProject.Visible = true;
                LstCordinator.Visible = true;
                LstEducator.Visible = true;
                break;
        }
        
        // Items are added with empty text, and this loop fills in each label from the TYPELISTEDIT
        // reference by its code.
        foreach (ListItem li in DrpSelectionType.Items) 
        {
            li.Text = BLL.CommunManager.ReferencesGetLabel("KeyCode", li.Value, "TYPELISTEDIT", Profile.Culture);
        }

        // Each label is kept in step with the visibility of its list.
        LblProject.Visible = LstProject.Visible;
        LblCordinator.Visible = LstCordinator.Visible;
        LblEducator.Visible = LstEducator.Visible; 
        LblProject.UpdateAfterCallBack = true;
        LblCordinator.UpdateAfterCallBack = true;
        LblEducator.UpdateAfterCallBack = true;
        LstProject.UpdateAfterCallBack = true; 
        LstCordinator.UpdateAfterCallBack = true; 
        LstEducator.UpdateAfterCallBack = true; 
    }

    /// <summary>
    /// Thin pass-through to the project manager. The single mode string decides which of the key
    /// arguments apply, and unused ones are passed as empty strings.
    /// </summary>
    private List<Objects.Projects.PatientResponsibilitie> PatientResponsibilitieList(string mode, string projectCode, string patientCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey, string culture)
    {
        return BLL.ProjectManager.PatientResponsibilitieList(mode, projectCode, patientCode, doctorKey, structCode, educatorKey, coordinatorKey, culture);
    }

    /// <summary>
    /// A new type makes the chosen lists meaningless, so the source list is reloaded for the type
    /// and all three chosen lists are emptied.
    /// </summary>
    protected void DrpSelectionType_SelectedIndexChanged(object sender, EventArgs e)
    {
        FillLstSelection();
        LstProject.Items.Clear();
        LstCordinator.Items.Clear();
        LstEducator.Items.Clear();
        LstProject.AutoUpdateAfterCallBack = true;
        LstCordinator.AutoUpdateAfterCallBack = true;
        LstEducator.AutoUpdateAfterCallBack = true;
    }

    /// <summary>
    /// Loads the source list for the current type. "01" loads all distinct projects, "02"
    /// coordinators, "03" educators and "06" projects in DistinctProjectOutQuotas mode. An empty or
    /// unknown type leaves the list as it was and only sorts it.
    /// </summary>
    private void FillLstSelection()
    {
        List<Objects.Projects.PatientResponsibilitie> lpr = new List<Objects.Projects.PatientResponsibilitie>();
        switch (DrpSelectionType.SelectedValue)
        {
            case "01":
                lpr = PatientResponsibilitieList("DistinctProject", "", "", "", "", "", "", Profile.Culture);
                LstSelection.Items.Clear();
                foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                {
                    ListItem li = new ListItem();
                    li.Value = pr.ProjectCode;
                    li.Text = BLL.ProjectManager.ProjectsGet("ProjectCode", pr.ProjectCode, "", Profile.Culture).ProjectLabel; ;
                    if (!LstSelection.Items.Contains(li))
                    {
                        LstSelection.Items.Add(li);
                    }
                }
                break;
            case "02":
                lpr = PatientResponsibilitieList("DistinctCordinator", "", "", "", "", "", "", Profile.Culture);
                LstSelection.Items.Clear();
                foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                {
                    ListItem li = new ListItem();
                    li.Value = pr.CoordinatorKey;
                    li.Text = pr.CoordinatorName;
                    if (!LstSelection.Items.Contains(li))
                    {
                        LstSelection.Items.Add(li);
                    }
                }
                break;
            case "03":
                lpr = PatientResponsibilitieList("DistinctEducator", "", "", "", "", "", "", Profile.Culture);
                LstSelection.Items.Clear();
                foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                {
                    ListItem li = new ListItem();
                    li.Value = pr.EducatorKey;
                    li.Text = pr.EducatorName;
                    if (!LstSelection.Items.Contains(li))
                    {
                        LstSelection.Items.Add(li);
                    }
                }
                break;
            case "06":
                    lpr = PatientResponsibilitieList("DistinctProjectOutQuotas", "", "", "", "", "", "", Profile.Culture);
                    LstSelection.Items.Clear();
                    foreach (Objects.Projects.PatientResponsibilitie pr in lpr)
                {
                    ListItem li = new ListItem();
                    li.Value = pr.ProjectCode;
                    li.Text = BLL.ProjectManager.ProjectsGet("ProjectCode", pr.ProjectCode, "", Profile.Culture).ProjectLabel; ;
                    if (!LstSelection.Items.Contains(li))
                    {
                        LstSelection.Items.Add(li);
                    }
                }
                break;
        }
        Objects.Commun.Commun.SortLst(LstSelection, true);
        LstSelection.AutoUpdateAfterCallBack = true; 
    }

    /// <summary>
    /// Removes the selected entries from the list that the current type controls, then rederives
    /// the other two lists. With nothing selected it returns before EvalLstInfo runs.
    /// </summary>
    protected void ImgBtnSelectDroite_Click(object sender, ImageClickEventArgs e)
    {
        switch (DrpSelectionType.SelectedValue)
        {
            case "01":
                if (LstProject.SelectedItem == null)
                {
                    return;
                }
                // Items are copied to a separate list first, because removing from a
                // ListItemCollection while enumerating it throws an InvalidOperationException.
                List<ListItem> lsp = new List<ListItem>();
                foreach (ListItem li in LstProject.Items)
                {
                    lsp.Add(li);
                }
                foreach (ListItem li in lsp)
                {
                    if (li.Selected)
                    { 
                        LstProject.Items.Remove(li);
                    }
                }
                break;
            case "02":
                if (LstCordinator.SelectedItem == null)
                {
                    return;
                }
                List<ListItem> lsc = new List<ListItem>();
                foreach (ListItem li in LstCordinator.Items)
                {
                    lsc.Add(li);
                }
                foreach (ListItem li in lsc)
                {
                    if (li.Selected)
                    {
                        LstCordinator.Items.Remove(li);
                    }
                }
                break;
            case "03":
                if (LstEducator.SelectedItem == null)
                {
                    return;
                }
                List<ListItem> lse = new List<ListItem>();
                foreach (ListItem li in LstEducator.Items)
                {
                    lse.Add(li);
                }
                foreach (ListItem li in lse)
                {
                    if (li.Selected)
                    {
                        LstEducator.Items.Remove(li);
                    }
                }
                break;
            // Type "06" is project-driven like "01", so it edits LstProject.
            case "06":
                    if (LstProject.SelectedItem == null)
                    {
                        return;
                    }
                    List<ListItem> lsp1 = new List<ListItem>();
                    foreach (ListItem li in LstProject.Items)
                    {
                        lsp1.Add(li);
                    }
                    foreach (ListItem li in lsp1)
                    {
                        if (li.Selected)
                        {
                            LstProject.Items.Remove(li);
                        }
                    }
                    break;
        }
        EvalLstInfo(DrpSelectionType.SelectedValue);
    }

    /// <summary>
    /// Replaces the chosen lists, rather than adding to them, with the entries selected in the
    /// source list, then rederives the dependent lists. With nothing selected in the source list,
    /// the current lists are kept.
    /// </summary>
    protected void ImgBtnSelectGauche_Click(object sender, ImageClickEventArgs e)
    {
        if (LstSelection.SelectedItem == null)
        {
            return;
        }

        // All three lists are cleared, even those EvalLstInfo will rebuild, so nothing from the
        // previous choice survives.
        LstProject.Items.Clear();
        LstCordinator.Items.Clear();
        LstEducator.Items.Clear();

        foreach (ListItem li in LstSelection.Items)
        {
            if (li.Selected)
            {
                switch (DrpSelectionType.SelectedValue)
                {
                    case "01":
                        LstProject.Items.Add(li);
                        break;
                    case "02":
                        LstCordinator.Items.Add(li);
                        break;
                    case "03":
                        LstEducator.Items.Add(li);
                        break;
                    case "06":
                        LstProject.Items.Add(li);
                        break;
                }
            }
        }
        EvalLstInfo(DrpSelectionType.SelectedValue);
    }

    /// <summary>
    /// Fills the function filter from the FUNCTION reference and sorts it. The catch-all "%" entry
    /// is appended after sorting, so it stays last, and it is selected by default.
    /// </summary>
    private void FillDrpFunction()
    {
        Objects.Commun.Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
        Objects.Commun.Commun.SortDrp(DrpFunction, true);
        DrpFunction.Items.Add(new ListItem("Tous", "%"));

        DrpFunction.SelectedValue = "%"; 
    }

    /// <summary>
    /// Rebuilds the candidate user list for the chosen function. Each item's value is the username,
    /// found from the intervening key, and the current user and anyone already authorized are
    /// skipped.
    /// </summary>
    private void FillLstUsers()
    {
        List<Objects.Commun.Intervening> li = new List<Objects.Commun.Intervening>();
        li = BLL.CommunManager.InterveningList("FunctionCodeInUser", DrpFunction.SelectedValue, "", "", Profile.Culture);
        // For "%" the function query result is discarded and replaced by the full list of users.
        if (DrpFunction.SelectedValue == "%")
        {
            li = BLL.CommunManager.InterveningList("AllInUser", "", "", "", Profile.Culture);
        }
        LstUsers.Items.Clear();
        Objects.Users.User u = BLL.UserManager.UsersGet("Username", this.Page.User.Identity.Name, Profile.Culture);
        foreach (Objects.Commun.Intervening iv in li)
        {
            ListItem lii = new ListItem(iv.FullName, BLL.UserManager.UsersGet("InterveningKey", iv.InterveningKey, Profile.Culture).UserName);
            // Exclusion relies on Contains matching both the full name and the username, exactly
            // as they were written into LstAuthorizedUser.
            if (!LstAuthorizedUser.Items.Contains(lii) && (u.InterveningKey != iv.InterveningKey))
            {
                LstUsers.Items.Add(lii);
            }
        }
        Objects.Commun.Commun.SortLst(LstUsers, true);
        LstUsers.AutoUpdateAfterCallBack = true;
    }

    protected void DrpFunction_SelectedIndexChanged(object sender, EventArgs e)
    {
        FillLstUsers();    
    }

    /// <summary>
    /// Removes the selected authorized users. FillLstUsers then lists them again as candidates if
    /// they match the current function filter.
    /// </summary>
    protected void ImgBtnUserSelectDroite_Click(object sender, ImageClickEventArgs e)
    {
        if (LstAuthorizedUser.SelectedItem == null)
        {
            return;
        }

        List<ListItem> lsu = new List<ListItem>();
        foreach (ListItem li in LstAuthorizedUser.Items)
        {
            lsu.Add(li);
        }
        foreach (ListItem li in lsu)
        {
            if (li.Selected)
            {
                LstAuthorizedUser.Items.Remove(li);
            }
        }
        Objects.Commun.Commun.SortLst(LstAuthorizedUser, true);
        LstAuthorizedUser.AutoUpdateAfterCallBack = true; 

        FillLstUsers(); 
    }

    /// <summary>
    /// Adds the selected candidates to the authorized list. Because FillLstUsers then filters out
    /// anyone already authorized, the moved users disappear from the candidates. With nothing
    /// selected, this only re-sorts and refreshes.
    /// </summary>
    protected void ImgBtnUserSelectGauche_Click(object sender, ImageClickEventArgs e)
    {
        foreach (ListItem li in LstUsers.Items)
        {
            if (li.Selected)
            {
                LstAuthorizedUser.Items.Add(li); 
            }
        }
        Objects.Commun.Commun.SortLst(LstAuthorizedUser, true);
        LstAuthorizedUser.AutoUpdateAfterCallBack = true; 

        FillLstUsers();
    }
    /// <summary>
    /// Decides which code to save under. An empty title forces code "0". A title equal, ignoring
    /// case, to the header's current label saves under the existing code. A new title is refused if
    /// it already exists for this edition and user, and a missing or "0" code is replaced by a
    /// newly allocated counter value.
    /// </summary>
    protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
    {
        if (TxtTitle.Text.Trim() == "")
        {
            SelectionCode = "0";
        }

        if ((SelectionCode == "0") && (TxtTitle.Text.Trim() == ""))
        {
            Save();
            // Reloads the opener page so it shows the change, then closes this popup. Each
            // successful path ends with these two scripts.
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
            return;
        }

        if (Objesh.SelectionLabel.ToUpper() == TxtTitle.Text.ToUpper())
        {
            Save();
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
            Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
            return;
        }

        // The duplicate check runs only when the title actually changes, so renaming a selection
        // to its own name in different case never reports a conflict.
        if ((Objesh.SelectionLabel.ToUpper() != TxtTitle.Text.ToUpper()) && (BLL.EditionManager.EditSelectionHeaderCount("SelectionLabel", EditionNumTreat, "", TxtTitle.Text, this.Page.User.Identity.Name)))
        {
            BLL.MessageManager.AlertMsg(Resources.Editions.MsgSelectionExist);
            return;
        }

        if ((SelectionCode == "0") || string.IsNullOrEmpty(SelectionCode))
        {
            // Assigning the new code goes through the setter, which rebuilds the header for that
            // code. Save then writes into the new instance.
            SelectionCode = BLL.CommunManager.CountersAllocNum("EDITSELECTION").ToString();
        }
        Save();

        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.opener.location=window.opener.location;"));
        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();"));
    }

    /// <summary>
    /// Copies the controls into the header and persists it. The four detail lists are cleared and
    /// refilled from the list boxes, so removed items are dropped. Hidden lists are still read, so
    /// anything EvalLstInfo put in them is saved too.
    /// </summary>
    private void Save()
    {
        Objesh.EditionCode = EditionNumTreat; 
        Objesh.SelectionCode = SelectionCode;
        Objesh.SelectionLabel = TxtTitle.Text;
        Objesh.SelectionTypeCode = DrpSelectionType.SelectedValue;
        // Creation date and author are set only the first time, so later saves by anyone keep the
        // original creator. FillInfo uses that creator for its editing rights.
        if (string.IsNullOrEmpty(Objesh.CreatedBy))
        {
            Objesh.CreatedDate = System.DateTime.Now;
            Objesh.CreatedBy = HttpContext.Current.User.Identity.Name;
        }
        Objesh.Projects.Clear();
        Objesh.Coordinators.Clear();
        Objesh.Educators.Clear();
        Objesh.Users.Clear();
        foreach (ListItem li in LstProject.Items)
        {
            // Each project entry also records the selection type, which tells "01" projects apart
            // from "06" projects.
            Objesh.AddInProjects(li.Value, li.Text, Objesh.SelectionTypeCode);
        }
        foreach (ListItem li in LstCordinator.Items)
        {
            Objesh.AddInCoordinators(li.Value, li.Text);
        }
        foreach (ListItem li in LstEducator.Items)
        {
            Objesh.AddInEducators(li.Value, li.Text);
        }
        foreach (ListItem li in LstAuthorizedUser.Items)
        {
            Objesh.AddInUsers(li.Value, li.Text);
        }
        Objesh.SaveLists();

        // Raises the session flag after every save.
        ClearData = true; 
    }

    /// <summary>
    /// Reapplies the visibility rule from FillInfo whenever the title changes, so clearing the
    /// title hides Pnl2 at once and typing one shows it again for the creator.
    /// </summary>
    protected void TxtTitle_TextChanged(object sender, EventArgs e)
    {
        if (!string.IsNullOrEmpty(Objesh.SelectionCode))
        {
            if ((Objesh.CreatedBy != this.Page.User.Identity.Name) || string.IsNullOrEmpty(TxtTitle.Text))
            {
                Pnl2.Visible = false;
            }
            else
            {
                Pnl2.Visible = true;
            }
        }
        else
        {
            if (string.IsNullOrEmpty(TxtTitle.Text))
            {
                Pnl2.Visible = false;
            }
            else
            {
                Pnl2.Visible = true;
            }
        }
        Pnl2.AutoUpdateAfterCallBack = true;
    }
}
}
