/*
 * Manages which treatments a chosen profile may disable, update or only view, one module at a
 * time. The current profile code lives in session and changes either through the web part
 * connection or by default. FillLsts splits the selected module's treatments into three list boxes
 * by their stored authorization. FillGridView rebuilds a full treatment list in session, which
 * both the grid and the export read. The image buttons and the menu both go through
 * UpdateAuthorizations, which writes each selected treatment with the chosen mode and then
 * refreshes the lists.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Web.UI;
using System.Web.Security;
using Objects.Users;
using Objects.Commun;
using BLL;
using skmMenu;
using Objects.Editions;
using Anthem;


namespace Modules.Users.Controls
{
using Commun = Objects.Commun.Commun;
public partial class Modules_Users_Controls_AuthorizationList : System.Web.UI.UserControl
{
    // Controls built by the compiled control class
    protected Anthem.ImageButton ImgBtnExport;
    protected Anthem.ImageButton ImgBtnDesabled;
    protected Anthem.ImageButton ImgBtnUpdated;
    protected Anthem.ImageButton ImgBtnVisu;
    protected Anthem.Label LblModule;
    protected Anthem.DropDownList DrpModule;
    protected skmMenu.Menu MAuthorizations;
    protected Anthem.Panel PnlAuthorization;
    protected Anthem.Label LblDesabledTreatment;
    protected Anthem.ListBox LstDesabledTreatment;
    protected Anthem.Label LblUpdatedTreatment;
    protected Anthem.ListBox LstUpdatedTreatment;
    protected Anthem.Label LblVisuTreatment;
    protected Anthem.ListBox LstVisuTreatment;
    protected Anthem.Label LblDetail;
    protected AnthemExtensions.GridView GvAuthorization;
    /// <summary>
    /// Typed view of the request profile; its Culture drives every label lookup here, and its Theme
    /// is copied into exported rows.
    /// </summary>
    protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

    /// <summary>
    /// Kept in session under C_ProfileCode so the value survives postbacks and callbacks; reads
    /// give an empty string until something sets it.
    /// </summary>
    public string ProfileCode
    {
        get
        {
            if (Session["C_ProfileCode"] != null)
            {
                return Session["C_ProfileCode"].ToString();
            }
            return "";
        }
        set
        {
            Session["C_ProfileCode"] = value;

        }
    }

    #region Consumer
    #region IPartageProfileCode Members
    /// <summary>
    /// Web part connection entry point: lists and grid are reloaded only when the provider's
    /// profile code differs from the stored one, so repeated pushes of the same code cost nothing.
    /// </summary>
    [ConnectionConsumer("FournisseurConsommateur")]
    public void Consommation(IPartageProfileCode c)
    {
        if (ProfileCode != c.ProfileCode)
        {
            ProfileCode = c.ProfileCode;
            FillLsts();
            FillGridView();
        }
    }
    #endregion
    #endregion

    #region Chargement

    protected void Page_Load(object sender, EventArgs e)
    {
        // Runs on every request, postbacks included, so the hover behaviour on the image buttons
        // is reapplied each time.
        AddSabierToControls();
        LblDetail.Visible = false;
        if (!IsPostBack)
        {
            FillMenu();
            Commun.AuthorizationMenuContextuel(MAuthorizations, 3, Commun.AUTHORIZATIONTRAIT, this.Page.User.Identity.Name, Profile.Culture);
            // The drop-down must be filled before FillLsts, which filters treatments by
            // DrpModule.SelectedValue.
            FillDrps();
            FillLsts();
            FillGridView();
            // Runs after FillGridView and binds the grid again once the column headers are
            // translated.
            InitializeGlobalisation();
        }
    }

    #endregion

    #region Désabiliter 1 seul groupe

    private void AddSabierToControls()
    {
        Commun.AddSurvol(ImgBtnExport);
        Commun.AddSurvol(ImgBtnUpdated);
        Commun.AddSurvol(ImgBtnVisu);
        Commun.AddSurvol(ImgBtnDesabled);
    }

    #endregion

    #region Menu
    private void FillMenu()
    {
        Commun.SetStyleMnuCmd(MAuthorizations);

        // One root item carrying only an image; the three sub-items carry the command names that
        // MAuthorizations_MenuItemClick switches on. Session["SitePath"] must be set or this line
        // throws.
        MAuthorizations.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
        MAuthorizations.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDesabled, "DESABLED"));
        MAuthorizations.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuUpdate, "UPDATE"));
        MAuthorizations.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuVisu, "VISU"));
    }

    #endregion

    #region Globalisation

    private void InitializeGlobalisation()
    {
        //Colonnes

        GvAuthorization.Columns[0].HeaderText = Resources.Users.LblTreatment;
        GvAuthorization.Columns[1].HeaderText = Resources.Users.LblAuthorization;
        GvAuthorization.DataBind();


        //Buttons

        ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;

        ImgBtnDesabled.ToolTip = Resources.Commun.MnuDesabled;
        ImgBtnVisu.ToolTip = Resources.Commun.MnuVisu;
        ImgBtnUpdated.ToolTip = Resources.Commun.MnuUpdate;

        //Groupesbox

        LblDesabledTreatment.Text = Resources.Commun.MnuDesabled;
        LblUpdatedTreatment.Text = Resources.Commun.MnuUpdate;
        LblVisuTreatment.Text = Resources.Commun.MnuVisu;


        // The three action buttons start hidden and become visible only if the current user holds
        // an UPDATE authorization on the authorization treatment itself; any other code leaves
        // them hidden.
        ImgBtnDesabled.Visible = false;
        ImgBtnVisu.Visible = false;
        ImgBtnUpdated.Visible = false;

        List<TreatmentAuthorization> lstaut = new List<TreatmentAuthorization>();
        lstaut = UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Commun.AUTHORIZATIONTRAIT, Profile.Culture);

        //Visuel des Authorizations
        foreach (TreatmentAuthorization aut in lstaut)
        {
            // Visibility is decided by any single matching entry, so duplicates or later entries
            // cannot hide the buttons again.
            if (aut.AuthorizationCode == "UPDATE")
            {
                ImgBtnDesabled.Visible = true;
                ImgBtnVisu.Visible = true;
                ImgBtnUpdated.Visible = true;
            }
        }

    }

    #endregion

    #region Gridview

    /// <summary>
    /// Builds the grid's data: every stored authorization for the profile, plus one entry for each
    /// reference treatment that has none. Those added entries take the current text of
    /// LblVisuTreatment as their authorization label. The result replaces
    /// Session["AuthorizationList"] on each call.
    /// </summary>
    public void InitializeSessionList()
    {
        List<Reference> lstref = new List<Reference>();
        List<TreatmentAuthorization> lstauth = new List<TreatmentAuthorization>();
        lstref = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "MNUTREAT");
        lstauth = UserManager.TreatmentAuthorizationList("AllTreat", ProfileCode, "", "", Profile.Culture);
        foreach (Reference reference in lstref)
        {
            if (!TreatmentExist(lstauth, reference.Code))
            {
                TreatmentAuthorization authorization = new TreatmentAuthorization();
                authorization.AuthorizationLabel = LblVisuTreatment.Text;
                authorization.TreatmentCode = reference.Code;
                authorization.TreatmentLabel = reference.Label;

                // The module code is the first two characters of the treatment code, and only
                // codes longer than two characters get one; for a five-character code the first
                // two become ModuleCode, while a two-character code leaves ModuleCode and
                // ModuleLabel unset.
                if (authorization.TreatmentCode.Length > 2)
                {
                    authorization.ModuleCode = authorization.TreatmentCode.Substring(0, 2);
                    authorization.ModuleLabel = CommunManager.ReferencesGetLabel("KeyCode", authorization.ModuleCode, "MNUMODULE", Profile.Culture);
                }
                lstauth.Add(authorization);
            }
        }
        Session["AuthorizationList"] = lstauth;
    }

    /// <summary>
    /// Linear scan that stops at the first entry whose TreatmentCode matches; an empty list returns
    /// false.
    /// </summary>
    public bool TreatmentExist(List<TreatmentAuthorization> lstauth, string code)
    {
        bool isexist = false; ;
        foreach (TreatmentAuthorization authorization in lstauth)
        {
            if (authorization.TreatmentCode == code)
            {
                isexist = true;
                return isexist;
            }
        }
        return isexist;
    }

    public void FillGridView()
    {
        InitializeSessionList();
        // Comparer that sorts ascending on ModuleLabel; the list is sorted in place inside
        // session, so the export reads the same order as the grid.
        TreatmentAuthorizationCollection sort = new TreatmentAuthorizationCollection(SortDirection.Ascending.ToString(), "ModuleLabel");
        ((List<TreatmentAuthorization>)Session["AuthorizationList"]).Sort(sort);
        GvAuthorization.DataSource = (List<TreatmentAuthorization>)Session["AuthorizationList"];
        GvAuthorization.DataBind();
    }

    #endregion

    #region Combobox

    #region Fill
    private void FillDrps()
    {
        Commun.FillDrp("MNUMODULE", DrpModule, Profile.Culture);
        Commun.SortDrp(DrpModule, true);
    }
    #endregion

    #endregion

    #region Export

    protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
    {
        // Rebuilding first means the export reflects the current profile rather than an older list
        // left in session.
        FillGridView();
        List<EditionData> lsteditiondata = AuthorizationListEdition((List<TreatmentAuthorization>)Session["AuthorizationList"]);
        List<EditionFilter> lsteditionfilter = LstAuthorizationFilter();

        Edition.InitDataExport(GetTitle(), lsteditiondata, lsteditionfilter, GetPath(), "", "", GetFileName());
        // The bound grid control is put in session, apart from the export data.
        Session["GridView"] = GvAuthorization;

        // The export options window opens only when there is at least one row; otherwise an alert
        // is shown and nothing opens.
        if (lsteditiondata.Count != 0)
        {
            Anthem.Manager.AddScriptForClientSideEval(
                       "gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            return;
        }
        MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
    }

    #region parametres


    private string GetFileName()
    {
        // Clears the user's temporary files before the new file name is returned.
        Commun.ClearTemp(this.Page.User.Identity.Name);
        // Keeps the page title after the last colon, skipping the colon and the character after
        // it: for the title "Users : Authorizations", LastIndexOf gives 6 and the name becomes
        // "<user>_Authorizations". With no colon the index is -1, so only the first character is
        // dropped.
        return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') + 2);
    }

    private string GetPath()
    {
        return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Users/AuthorizationsList.rpt");
    }

    private string GetTitle()
    {
        // The edition label is looked up under the authorization treatment constant with "01"
        // appended.
        string treatmentcode = Commun.AUTHORIZATIONTRAIT + "01";
        // The title joins the selected module text, the edition label and the profile's label with
        // " : "; DrpModule must have a selected item.
        return DrpModule.SelectedItem.Text + " : " + CommunManager.ReferencesGetLabel("KeyCode", treatmentcode, "SIMEDITION", Profile.Culture) + " : " + CommunManager.ReferencielsGetLabel("KeyCode", ProfileCode, "PROFILE");
    }

    private List<EditionFilter> LstAuthorizationFilter()
    {
        List<EditionFilter> lsteditionfilter = new List<EditionFilter>();

        // Three filter captions with empty values: the module label and the two grid column
        // headers.
        lsteditionfilter.Add(new EditionFilter(Resources.Users.LblModule, ""));
        lsteditionfilter.Add(new EditionFilter(GvAuthorization.Columns[0].HeaderText, ""));
        lsteditionfilter.Add(new EditionFilter(GvAuthorization.Columns[1].HeaderText, ""));


        return lsteditionfilter;
    }

    /// <summary>
    /// Maps each row to the report fields in order: module, treatment, authorization label in
    /// fields 1 to 3, and the profile theme in field 10.
    /// </summary>
    public List<EditionData> AuthorizationListEdition(List<TreatmentAuthorization> lstData)
    {
        List<EditionData> lsteditiondata = new List<EditionData>();
        foreach (TreatmentAuthorization treatment in lstData)
        {
            EditionData editiondata = new EditionData();
            editiondata.DataField1 = treatment.ModuleLabel;
            editiondata.DataField2 = treatment.TreatmentLabel;
            editiondata.DataField3 = treatment.AuthorizationLabel;
            editiondata.DataField10 = Profile.Theme;
            lsteditiondata.Add(editiondata);
        }
        return lsteditiondata;
    }

    #endregion

    #endregion

    #region Gestion des autorisations

    protected void DrpModule_SelectedIndexChanged(object sender, EventArgs e)
    {
        FillLsts();
        FillGridView();
    }

    /// <summary>
    /// Rebuilds the three list boxes for the selected module. Every reference treatment whose code
    /// starts with the module code begins in the view list; stored UPDATE or DESABLED entries move
    /// their treatment into the updated or disabled list. For example, with treatments A, B and C
    /// where A is UPDATE and B is DESABLED, the lists end as updated A, disabled B, view C. Stored
    /// codes other than those two leave the treatment in the view list.
    /// </summary>
    public void FillLsts()
    {
        List<TreatmentAuthorization> lstauthorization = new List<TreatmentAuthorization>();
        lstauthorization = UserManager.TreatmentAuthorizationList("ModuleTreat", ProfileCode, DrpModule.SelectedValue, "", Profile.Culture);

        List<Reference> lstref = new List<Reference>();
        lstref = CommunManager.ReferencesList("AllKey", Profile.Culture, "", "MNUTREAT");

        List<TreatmentAuthorization> lstvisu = new List<TreatmentAuthorization>();
        List<TreatmentAuthorization> lstupdated = new List<TreatmentAuthorization>();
        List<TreatmentAuthorization> lstdesabled = new List<TreatmentAuthorization>();

        foreach (Reference reference in lstref)
        {
            // Compares the module value with the first two characters of each reference code.
            if (DrpModule.SelectedValue == reference.Code.Substring(0, 2))
            {
                TreatmentAuthorization ta = new TreatmentAuthorization();
                ta.TreatmentCode = reference.Code;
                ta.TreatmentLabel = reference.Label;
                lstvisu.Add(ta);
            }
        }


        foreach (TreatmentAuthorization auth in lstauthorization)
        {
            switch (auth.AuthorizationCode)
            {
                case "UPDATE":
                    lstupdated.Add(auth);
                    // DeleteItem edits lstvisu in place, so its return value is not needed here.
                    DeleteItem(lstvisu, auth.TreatmentCode);
                    break;
                case "DESABLED":
                    lstdesabled.Add(auth);
                    DeleteItem(lstvisu, auth.TreatmentCode);
                    break;
            }
        }

        LstVisuTreatment.Items.Clear();
        LstDesabledTreatment.Items.Clear();
        LstUpdatedTreatment.Items.Clear();

        foreach (TreatmentAuthorization item in lstdesabled)
        {
            LstDesabledTreatment.Items.Add(new ListItem(item.TreatmentLabel, item.TreatmentCode));
        }
        foreach (TreatmentAuthorization item in lstupdated)
        {
            LstUpdatedTreatment.Items.Add(new ListItem(item.TreatmentLabel, item.TreatmentCode));
        }
        foreach (TreatmentAuthorization item in lstvisu)
        {
            LstVisuTreatment.Items.Add(new ListItem(item.TreatmentLabel, item.TreatmentCode));
        }
        // Sorting runs after filling because items are added in stored order.
        Commun.SortLst(LstUpdatedTreatment, true);
        Commun.SortLst(LstDesabledTreatment, true);
        Commun.SortLst(LstVisuTreatment, true);
        // Marks the list boxes so Anthem sends their new contents back on a callback as well as on
        // a full postback.
        LstUpdatedTreatment.UpdateAfterCallBack = true;
        LstDesabledTreatment.UpdateAfterCallBack = true;
        LstVisuTreatment.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// Removes every entry with the given treatment code by copying the others to a new list and
    /// refilling the original. The caller's list object is changed, and the same reference is
    /// returned.
    /// </summary>
    public List<TreatmentAuthorization> DeleteItem(List<TreatmentAuthorization> lstold, string code)
    {
        List<TreatmentAuthorization> lstnew = new List<TreatmentAuthorization>();
        foreach (TreatmentAuthorization item in lstold)
        {
            if (item.TreatmentCode != code)
            {
                lstnew.Add(item);
            }
        }
        lstold.Clear();
        foreach (TreatmentAuthorization item in lstnew)
        {
            lstold.Add(item);
        }
        return lstold;
    }


    protected void ImgBtnDesabled_Click(object sender, EventArgs e)
    {
        UpdateAuthorizations("DESABLED");        
    }

    protected void ImgBtnUpdated_Click(object sender, EventArgs e)
    {
        UpdateAuthorizations("UPDATE");        
    }

    protected void ImgBtnVisu_Click(object sender, EventArgs e)
    {
        UpdateAuthorizations("VISU");
    }


    /// <summary>
    /// Applies the mode to every selected item in all three list boxes, whichever list it sits in.
    /// Choosing the mode a treatment already has simply writes it again. The lists are refreshed at
    /// the end, but the grid and its session list are not.
    /// </summary>
    public void UpdateAuthorizations(string mode)
    {
        // Runs from the last item to the first using index i - 1; items are not removed during the
        // loop.
        for (int i = LstDesabledTreatment.Items.Count; i > 0; i--)
        {
            if (LstDesabledTreatment.Items[i - 1].Selected)
            {
                TreatmentAuthorization ta = new TreatmentAuthorization();
                ta.ProfileCode = ProfileCode;
                ta.TreatmentCode = LstDesabledTreatment.Items[i - 1].Value;
                // As in FillLsts, the module code is the first two characters of the treatment
                // value.
                ta.ModuleCode = ta.TreatmentCode.Substring(0, 2);
                ta.AuthorizationCode = mode;
                ta.CreatedDate = DateTime.Now;
                ta.CreatedBy = this.Page.User.Identity.Name;
                ta.ModifiedDate = DateTime.Now;
                ta.ModifiedBy = this.Page.User.Identity.Name;
                ta.LastUpdate = DateTime.Now;

                // The delete is issued before the insert, so the profile and treatment pair is
                // written again with the new mode and current user and times.
                UserManager.TreatmentAuthorizationsDelete("Delete", ta);
                UserManager.TreatmentAuthorizationsInsert("Insert", ta);
            }
        }

        for (int i = LstUpdatedTreatment.Items.Count; i > 0; i--)
        {
            if (LstUpdatedTreatment.Items[i - 1].Selected)
            {
                TreatmentAuthorization ta = new TreatmentAuthorization();
                ta.ProfileCode = ProfileCode;
                ta.TreatmentCode = LstUpdatedTreatment.Items[i - 1].Value;
                ta.ModuleCode = ta.TreatmentCode.Substring(0, 2);
                ta.AuthorizationCode = mode;
                ta.CreatedDate = DateTime.Now;
                ta.CreatedBy = this.Page.User.Identity.Name;
                ta.ModifiedDate = DateTime.Now;
                ta.ModifiedBy = this.Page.User.Identity.Name;
                ta.LastUpdate = DateTime.Now;

                UserManager.TreatmentAuthorizationsDelete("Delete", ta);
                UserManager.TreatmentAuthorizationsInsert("Insert", ta);
            }
        }
        for (int i = LstVisuTreatment.Items.Count; i > 0; i--)
        {
            if (LstVisuTreatment.Items[i - 1].Selected)
            {
                TreatmentAuthorization ta = new TreatmentAuthorization();
                ta.ProfileCode = ProfileCode;
                ta.TreatmentCode = LstVisuTreatment.Items[i - 1].Value;
                ta.ModuleCode = ta.TreatmentCode.Substring(0, 2);
                ta.AuthorizationCode = mode;
                ta.CreatedDate = DateTime.Now;
                ta.CreatedBy = this.Page.User.Identity.Name;
                ta.ModifiedDate = DateTime.Now;
                ta.ModifiedBy = this.Page.User.Identity.Name;
                ta.LastUpdate = DateTime.Now;

                UserManager.TreatmentAuthorizationsDelete("Delete", ta);
                UserManager.TreatmentAuthorizationsInsert("Insert", ta);
            }
        }
        FillLsts();
    }

    /// <summary>
    /// Command names match the sub-items built in FillMenu; any other command does nothing.
    /// </summary>
    protected void MAuthorizations_MenuItemClick(object sender, MenuItemClickEventArgs e)
    {
        switch (e.CommandName)
        {
            case "UPDATE":
                UpdateAuthorizations("UPDATE");
                break;
            case "DESABLED":
                UpdateAuthorizations("DESABLED");
                break;
            case "VISU":
                UpdateAuthorizations("VISU");
                break;
            default:
                break;

        }
    }
    #endregion

}
}
