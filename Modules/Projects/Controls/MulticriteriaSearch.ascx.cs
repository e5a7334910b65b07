/*
 * Lets a user search products by label, therapeutic class, laboratory and an internal-only flag,
 * and build a list of chosen products for one question, in a popup driven by Anthem callbacks.
 * Context values arrive on the query string at first load and are kept in session keys prefixed
 * MSR_, so later postbacks and other code in the same session see them. The working selection
 * lives in the session list MulticriteriaSearchResultList: AddItem and RemoveItem edit it,
 * FillSelectedResult redraws LstSelectedResult from it, and FillSearchResult hides products
 * already chosen. In PRODUCTION mode the list is loaded from the database on first load and
 * written back by NewSerach when the user saves, after which the opener window is reloaded.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Xml.Linq;

using Objects.Projects;
using Objects.Commun;
using BLL;
using Objects.Users;

namespace Modules.Projects.Controls {
    using Commun = Objects.Commun.Commun;
/// <summary>
/// Expects Session["MulticriteriaSearchResultList"] to already hold a List of
/// MulticriteriaSearchResult before any handler runs, because every member that touches the
/// selection casts that entry and uses it directly.
/// </summary>
public class Modules_Projects_Controls_MulticriteriaSearch : System.Web.UI.UserControl
{

    #region " Controls "

    protected Anthem.ImageButton ImgBtnSave;
    protected Anthem.ImageButton ImgBtnCancel;
    protected Anthem.ImageButton ImgBtnCollapse;
    protected Anthem.ImageButton ImgBtnExpand;
    protected Anthem.Panel PnlMenuPrincipale;
    protected System.Web.UI.WebControls.Label LblProductLabel;
    protected System.Web.UI.WebControls.TextBox TxtProductLabel;
    protected System.Web.UI.WebControls.Label LblTherapeuticClass;
    protected System.Web.UI.WebControls.TextBox TxtTherapeuticClass;
    protected Anthem.CheckBox ChkLaboratory;
    protected Anthem.DropDownList DrpLaboratory;
    protected Anthem.CheckBox ChkInternalProduct;
    protected Anthem.ImageButton BtnSearch;
    protected Anthem.Panel PnlFind;
    protected Anthem.Label LblSearchResult;
    protected Anthem.ListBox LstSearchResult;
    protected Anthem.ImageButton ImgBtnSelectDroite;
    protected Anthem.ImageButton ImgBtnSelectGauche;
    protected Anthem.Label LblSelectedResult;
    protected Anthem.ListBox LstSelectedResult;
    protected Anthem.Panel PnlBody;
    protected Anthem.Label LblProductCode;
    protected Anthem.Label LblDataProductCode;
    protected Anthem.Label LblProductValue;
    protected Anthem.Label LblDataProductValue;
    protected Anthem.Label LblChimicalLabel;
    protected Anthem.Label LblDataChemicalLabel;
    protected Anthem.Label LblLaboratoryLabel;
    protected Anthem.Label LblDataLaboratoryLabel;
    protected Anthem.Label LblCompetitorFlagLabel;
    protected Anthem.Label LblDataCompetitorFlagLabel;
    protected Anthem.Label LblTherapeuticClass1Label;
    protected Anthem.Label LblDataTherapeuticClass1Label;
    protected Anthem.Label LblTherapeuticClass2Label;
    protected Anthem.Label LblDataTherapeuticClass2Label;
    protected AnthemExtensions.GridView GVCompositions;
    protected Anthem.Panel PnlDetail;
    protected Anthem.Panel PnlEmptyDetail;

    #endregion

    #region " Property "

    /// <summary>
    /// Typed view of the request profile; its Culture selects the language passed to the
    /// ProjectManager lookups below.
    /// </summary>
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
    /// Stored in session so the value survives postbacks, and a missing key reads as an empty
    /// string; the other MSR_ properties follow the same pattern. Because the keys are fixed, two
    /// copies of this control open in one session read and overwrite the same values.
    /// </summary>
    public string Mode
    {
        get
        {
            if (Session["MSR_Mode"] != null)
            {
                return Session["MSR_Mode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_Mode"] = value;
        }
    }

    public string ProjectCode
    {
        get
        {
            if (Session["MSR_ProjectCode"] != null)
            {
                return Session["MSR_ProjectCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_ProjectCode"] = value;
        }
    }

    public string PatientCode
    {
        get
        {
            if (Session["MSR_PatientCode"] != null)
            {
                return Session["MSR_PatientCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_PatientCode"] = value;
        }
    }

    public string FormCode
    {
        get
        {
            if (Session["MSR_FormCode"] != null)
            {
                return Session["MSR_FormCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_FormCode"] = value;
        }
    }

    public string CallCenterMode
    {
        get
        {
            if (Session["MSR_CallCenterMode"] != null)
            {
                return Session["MSR_CallCenterMode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_CallCenterMode"] = value;
        }
    }

    public string VisiteTypeCode
    {
        get
        {
            if (Session["MSR_VisiteTypeCode"] != null)
            {
                return Session["MSR_VisiteTypeCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_VisiteTypeCode"] = value;
        }
    }

    public string SourceKey
    {
        get
        {
            if (Session["MSR_SourceKey"] != null)
            {
                return Session["MSR_SourceKey"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_SourceKey"] = value;
        }
    }

    public string DestinationKey
    {
        get
        {
            if (Session["MSR_DestinationKey"] != null)
            {
                return Session["MSR_DestinationKey"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_DestinationKey"] = value;
        }
    }

    public string QuestionCode
    {
        get
        {
            if (Session["MSR_QuestionCode"] != null)
            {
                return Session["MSR_QuestionCode"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_QuestionCode"] = value;
        }
    }

    public string QuestionLabel
    {
        get
        {
            if (Session["MSR_QuestionLabel"] != null)
            {
                return Session["MSR_QuestionLabel"].ToString();
            }
            else
            {
                return "";
            }
        }
        set
        {
            Session["MSR_QuestionLabel"] = value;
        }
    }

    /// <summary>
    /// A selection in the search list wins over one in the chosen list. The SelectedIndexChanged
    /// handlers clear the other list's selection, so this normally reflects the list the user last
    /// clicked, and it is empty when neither list has a selection.
    /// </summary>
    public string ProductCode
    {
        get
        {
            if (!string.IsNullOrEmpty(LstSearchResult.SelectedValue))
            {
                return LstSearchResult.SelectedValue;
            }
            else if (!string.IsNullOrEmpty(LstSelectedResult.SelectedValue))
            {
                return LstSelectedResult.SelectedValue;
            }
            else
            {
                return "";
            }
        }
    }

    #endregion

    #region " Privates procedures "

    /// <summary>
    /// Initialisation de la globalisation
    /// </summary>
    private void InitializationGlobalisation()
    {
        this.ImgBtnCollapse.ToolTip = Resources.Commun.ImgBtnCollapse;
        this.ImgBtnExpand.ToolTip = Resources.Commun.ImgBtnShow;
        this.ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;
        this.ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
        this.ImgBtnSelectGauche.ToolTip = Resources.Commun.LblSelectGauche;
        this.ImgBtnSelectDroite.ToolTip = Resources.Commun.LblSelectDroite;
        this.ChkInternalProduct.Text = Resources.Projects.LblInternProductOnly;

        LblProductLabel.Text = Resources.Projects.LblProduct + " :";
        ChkLaboratory.Text = Resources.Projects.LblLaboratory + " :";
        LblTherapeuticClass.Text = Resources.Projects.LblTherapeuticClass1 + " :";
        this.BtnSearch.ToolTip = Resources.Commun.LblSearch;
        // QuestionLabel comes straight from the query string, so it is HTML-encoded before it is
        // shown in the label.
        LblSelectedResult.Text = HttpUtility.HtmlEncode(this.QuestionLabel);
        LblSearchResult.Text = Resources.Projects.LblSearchResult;
    }

    /// <summary>
    /// Rebuilds drp from the reference list for keyWord, starting with an "all" entry whose value
    /// "%" is the same wildcard FillSearchResult uses for empty criteria. Entries whose code is
    /// already present are skipped, so a code repeated in the reference data appears once, with the
    /// first label seen.
    /// </summary>
    public void FillDrpReferenciel(string keyWord, DropDownList drp)
    {
        List<Referenciel> oReferencielSingleList = new List<Objects.Commun.Referenciel>();
        oReferencielSingleList = CommunManager.ReferencielsList("AllKey", "", keyWord);
        drp.Items.Clear();
        drp.Items.Add(new ListItem(Resources.Commun.FilterAll, "%"));
        foreach (Referenciel oReferenciel in oReferencielSingleList)
        {
            if (drp.Items.FindByValue(oReferenciel.Code) == null)
            {
                drp.Items.Add(new ListItem(oReferenciel.Label, oReferenciel.Code));
            }
        }
    }

    /// <summary>
    /// When the laboratory checkbox leaves the list disabled, only the "%" entry is loaded, so the
    /// search sends the same value as the unfiltered choice.
    /// </summary>
    private void FillDrps()
    {
        if (DrpLaboratory.Enabled)
        {
            FillDrpReferenciel("LABORATORY", DrpLaboratory);
        }
        else
        {
            DrpLaboratory.Items.Clear();
            DrpLaboratory.Items.Add(new ListItem(Resources.Commun.FilterAll, "%"));
        }
    }

    private void AddSabierToControls()
    {
        Commun.AddSurvol(ImgBtnCancel);
        Commun.AddSurvol(ImgBtnSave);
        Commun.AddSurvol(BtnSearch);
        Commun.AddSurvol(ImgBtnSelectGauche);
        Commun.AddSurvol(ImgBtnSelectDroite);
    }

    #endregion

    #region " Events "

    protected void Page_Load(object sender, EventArgs e)
    {
        // Runs on every request, postbacks included, before the first-load setup.
        this.AddSabierToControls();

        // Query string values are copied into session only on first load, and later postbacks rely
        // on the session copies. A parameter absent from the URL leaves any earlier session value
        // in place.
        if (!(IsPostBack))
        {
            if (Request.QueryString["Mode"] != null)
            {
                this.Mode = Request.QueryString["Mode"].ToString();
            }
            if (Request.QueryString["ProjectCode"] != null)
            {
                this.ProjectCode = Request.QueryString["ProjectCode"].ToString();
            }
            if (Request.QueryString["PatientCode"] != null)
            {
                this.PatientCode = Request.QueryString["PatientCode"].ToString();
            }
            if (Request.QueryString["QuestionCode"] != null)
            {
                this.QuestionCode = Request.QueryString["QuestionCode"].ToString();
            }
            if (Request.QueryString["QuestionLabel"] != null)
            {
                this.QuestionLabel = Request.QueryString["QuestionLabel"].ToString();
            }
            // FormCode, VisiteTypeCode and CallCenterMode are read only in PRODUCTION mode;
            // FormCode feeds the in-use check in ImgBtnSelectGauche_Click and CallCenterMode picks
            // the form header updated in NewSerach.
            if (this.Mode == "PRODUCTION")
            {
                if (Request.QueryString["FormCode"] != null)
                {
                    this.FormCode = Request.QueryString["FormCode"].ToString();
                }
                if (Request.QueryString["VisiteTypeCode"] != null)
                {
                    this.VisiteTypeCode = Request.QueryString["VisiteTypeCode"].ToString();
                }
                if (Request.QueryString["CallCenterMode"] != null)
                {
                    this.CallCenterMode = Request.QueryString["CallCenterMode"].ToString();
                }
            }

            // FillSelectedResult(true) has to follow the session writes above, since it queries
            // with Mode, ProjectCode, PatientCode and QuestionCode.
            FillDrps();
            InitializationGlobalisation();
            FillSelectedResult(true);
            TxtProductLabel.Focus();
        }
    }

    /// <summary>
    /// Empty criteria become "%" before ProductsSearch is called, and the product label and
    /// therapeutic class text are each passed in two argument positions. The list is rebuilt from
    /// scratch, dropping repeated product codes and any product already in LstSelectedResult.
    /// ListItem equality compares both text and value, so a product whose label differs from the
    /// one held in the chosen list still appears.
    /// </summary>
    private void FillSearchResult()
    {
        string productLabel = "%";
        if (!string.IsNullOrEmpty(TxtProductLabel.Text))
        {
            productLabel = TxtProductLabel.Text;
        }
        string internalProductFlag = "%";
        // Checking the box replaces the wildcard with "0" for the internal product argument.
        if (ChkInternalProduct.Checked)
        {
            internalProductFlag = "0";
        }
        string therapeuticClass = "%";
        if (!string.IsNullOrEmpty(TxtTherapeuticClass.Text))
        {
            therapeuticClass = TxtTherapeuticClass.Text;
        }

        DataTable oMsrSingleList = new DataTable();
        oMsrSingleList = ProjectManager.ProductsSearch("All", "%", productLabel, therapeuticClass, therapeuticClass, internalProductFlag, productLabel, DrpLaboratory.SelectedValue, "%");

        LstSearchResult.Items.Clear();

        foreach (DataRow dtr in oMsrSingleList.Rows)
        {
            ListItem liToADd = new ListItem(dtr["ProductLabel"].ToString(), dtr["ProductCode"].ToString());

            if (LstSearchResult.Items.FindByValue(dtr["ProductCode"].ToString()) == null && !this.LstSelectedResult.Items.Contains(liToADd))
            {
                LstSearchResult.Items.Add(liToADd);
            }
        }
    }

    /// <summary>
    /// With isload true in PRODUCTION mode, the session list is emptied and refilled from the saved
    /// results for this project, patient and question, each added through AddItem as retained. In
    /// every case the list box is then redrawn from the session list, skipping repeated result
    /// codes; outside PRODUCTION the session list is taken as it stands.
    /// </summary>
    private void FillSelectedResult(bool isload)
    {
        //Chargement:Récupère les résultats en base avant le mode d'affichage
        if (this.Mode == "PRODUCTION")
        {
            if (isload)
            {
                ((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"]).Clear();
                LstSelectedResult.Items.Clear();
                List<MulticriteriaSearchResult> oMSRS = new List<MulticriteriaSearchResult>();
                oMSRS = ProjectManager.MulticriteriaSearchResultList("QuestionCode", ProjectCode, PatientCode, QuestionCode, "", Profile.Culture);
                foreach (MulticriteriaSearchResult oMSR in oMSRS)
                {
                    if (LstSelectedResult.Items.FindByValue(oMSR.ResultCode) == null)
                    {
                        AddItem(oMSR.ResultLabel, oMSR.ResultCode, true);
                    }
                }
            }
        }

        //Ajout de la propriété resultat dans la liste ListBox
        LstSelectedResult.Items.Clear();

        foreach (MulticriteriaSearchResult oMSR in (List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"])
        {
            if (LstSelectedResult.Items.FindByValue(oMSR.ResultCode) == null)
            {
                LstSelectedResult.Items.Add(new ListItem(oMSR.ResultLabel, oMSR.ResultCode));
            }
        }
    }

    /// <summary>
    /// Hiding the search panel gives its space to the body, raising its height from 350 to 450;
    /// ImgBtnExpand_Click sets both back.
    /// </summary>
    protected void ImgBtnCollapse_Click(object sender, ImageClickEventArgs e)
    {
        ImgBtnExpand.Visible = true;
        ImgBtnCollapse.Visible = false;
        PnlFind.Visible = false;
        PnlBody.Height = 450;
    }

    protected void ImgBtnExpand_Click(object sender, ImageClickEventArgs e)
    {
        ImgBtnCollapse.Visible = true;
        ImgBtnExpand.Visible = false;
        PnlFind.Visible = true;
        PnlBody.Height = 350;
    }

    /// <summary>
    /// Each selected search item goes into both the list box and the session list unless the chosen
    /// list already holds an equal item (same text and value). FillSearchResult then reruns the
    /// current search, which now hides the moved products.
    /// </summary>
    protected void ImgBtnSelectDroite_Click(object sender, ImageClickEventArgs e)
    {
        foreach (ListItem li in LstSearchResult.Items)
        {
            if (li.Selected && !this.LstSelectedResult.Items.Contains(li))
            {
                this.LstSelectedResult.Items.Add(li);
                this.AddItem(li.Text, li.Value, true);
            }
        }
        FillSearchResult();
    }

    /// <summary>
    /// A chosen product is removed only when FormDataChoicesCount reports it unused for this
    /// project, patient, form and question; otherwise an alert is raised and it stays. Only the
    /// session list is changed inside the loop, which keeps the foreach over
    /// LstSelectedResult.Items valid, and FillSelectedResult(false) then redraws the list box from
    /// it while FillSearchResult lets removed products reappear in the results.
    /// </summary>
    protected void ImgBtnSelectGauche_Click(object sender, ImageClickEventArgs e)
    {
        foreach (ListItem li in LstSelectedResult.Items)
        {
            if (li.Selected)
            {
                if (!ProjectManager.FormDataChoicesCount("ChoiceCode", ProjectCode, PatientCode, FormCode, 0, QuestionCode, li.Value, "", ""))
                {
                    RemoveItem(li.Value);
                }
                else
                {
                    MessageManager.AlertMsg(Resources.Messages.MsgUsedProduct);
                }
            }
        }
        FillSelectedResult(false);
        FillSearchResult();
    }

    /// <summary>
    /// Builds a result for the current project, patient and question, stamped with the signed-in
    /// user's name and the current time, and appends it to the session list. RetainedFlagCode is
    /// set to "1" only when flag is true. No duplicate check is made here, so callers test the list
    /// box first.
    /// </summary>
    private MulticriteriaSearchResult AddItem(string text, string value, bool flag)
    {
        MulticriteriaSearchResult oMulticriteriaSearchResult = new MulticriteriaSearchResult();
        oMulticriteriaSearchResult.ProjectCode = this.ProjectCode;
        oMulticriteriaSearchResult.PatientCode = this.PatientCode;
        oMulticriteriaSearchResult.QuestionCode = this.QuestionCode;
        oMulticriteriaSearchResult.ResultCode = value;
        oMulticriteriaSearchResult.ResultLabel = text;
        if (flag) oMulticriteriaSearchResult.RetainedFlagCode = "1";
        oMulticriteriaSearchResult.CreatedDate = DateTime.Now;
        oMulticriteriaSearchResult.CreatedBy = Page.User.Identity.Name;
        oMulticriteriaSearchResult.ModifiedDate = DateTime.Now;
        oMulticriteriaSearchResult.ModifiedBy = Page.User.Identity.Name;
        oMulticriteriaSearchResult.LastUpdate = DateTime.Now;
        ((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"]).Add(oMulticriteriaSearchResult);
        return oMulticriteriaSearchResult;
    }

    /// <summary>
    /// Scans the whole session list and keeps the last entry whose ResultCode equals value, so at
    /// most one entry is removed per call. The removal happens after the loop because changing the
    /// list inside the foreach would break the enumeration; when nothing matched, the ResultCode
    /// check on the placeholder prevents the call to Remove.
    /// </summary>
    private void RemoveItem(string value)
    {
        MulticriteriaSearchResult oMSRToRemove = new MulticriteriaSearchResult();
        foreach (MulticriteriaSearchResult oMSR in (List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"])
        {
            if (oMSR.ResultCode == value)
                oMSRToRemove = oMSR;
        }
        if (!string.IsNullOrEmpty(oMSRToRemove.ResultCode))
            ((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"]).Remove(oMSRToRemove);
    }

    /// <summary>
    /// After the search the result list has been rebuilt with no selection, so FillDetail falls
    /// back through ProductCode to the chosen list's selection.
    /// </summary>
    protected void BtnSearch_Click(object sender, ImageClickEventArgs e)
    {
        FillSearchResult();
        FillDetail();
    }

    /// <summary>
    /// Clearing the other list's selection makes ProductCode return this list's value.
    /// </summary>
    protected void LstSearchResult_SelectedIndexChanged(object sender, EventArgs e)
    {
        LstSelectedResult.SelectedIndex = -1;
        FillDetail();
    }

    protected void LstSelectedResult_SelectedIndexChanged(object sender, EventArgs e)
    {
        LstSearchResult.SelectedIndex = -1;
        FillDetail();
    }

    /// <summary>
    /// Loads the product named by ProductCode in the profile's culture. A result with a non-empty
    /// ProductCode fills the captions, values and composition grid and shows PnlDetail; any other
    /// result shows PnlEmptyDetail instead.
    /// </summary>
    private void FillDetail()
    {
        Product oProduct = new Product();
        oProduct = ProjectManager.ProductsGet("ProductCode", ProductCode, Profile.Culture);

        if (!string.IsNullOrEmpty(oProduct.ProductCode))
        {
            LblProductCode.Text = Resources.Projects.LblProductCode + " : ";
            LblProductValue.Text = Resources.Projects.LblProductLabel + " : ";
            LblChimicalLabel.Text = Resources.Projects.LblChemicalName + " : ";
            LblLaboratoryLabel.Text = Resources.Projects.LblLaboratory + " : ";
            LblTherapeuticClass1Label.Text = Resources.Projects.LblTherapeuticClass1 + " : ";
            LblTherapeuticClass2Label.Text = Resources.Projects.LblTherapeuticClass2 + " : ";
            LblCompetitorFlagLabel.Text = Resources.Projects.LblCompetitor + " : ";

            LblDataProductCode.Text = oProduct.ProductCode;
            LblDataProductValue.Text = oProduct.ProductLabel;
            LblDataChemicalLabel.Text = oProduct.ChimicalLabel;
            LblDataLaboratoryLabel.Text = oProduct.LaboratoryLabel;
            LblDataTherapeuticClass1Label.Text = oProduct.TherapeuticClass1Label;
            LblDataTherapeuticClass2Label.Text = oProduct.TherapeuticClass2Label;
            LblDataCompetitorFlagLabel.Text = oProduct.CompetitorFlagLabel;

            FillGvCompositions();

            PnlDetail.Visible = true;
            PnlEmptyDetail.Visible = false;
        }
        else
        {
            PnlDetail.Visible = false;
            PnlEmptyDetail.Visible = true;
        }
    }

    private void FillGvCompositions()
    {
        List<ProductComposition> oProductCompositionSingleList = new List<ProductComposition>();
        oProductCompositionSingleList = ProjectManager.ProductCompositionList("ProductCode", ProductCode, "", Profile.Culture);

        // Sorted on ChimicalLabel in descending order through the ProductCompositionCollection
        // comparer; UpdateAfterCallBack makes Anthem send the rebound grid back with the callback
        // response.
        oProductCompositionSingleList.Sort(new ProductCompositionCollection(SortDirection.Descending.ToString(), "ChimicalLabel"));
        GVCompositions.DataSource = oProductCompositionSingleList;
        GVCompositions.DataBind();
        GVCompositions.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// NewSerach runs first, so its opener-reload script is queued before the script that closes
    /// this window.
    /// </summary>
    protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
    {
        NewSerach();
        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();")); //pour fermer la fenêtre
    }

    private void InitializeQuestion(DataTable dtmsr, FormDetail objFormDetails)
    {
    }

    protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
    {
        Anthem.Manager.AddScriptForClientSideEval(String.Format("window.close();")); //pour fermer la fenêtre
    }

    /// <summary>
    /// Checking enables the list and loads the laboratories; unchecking leaves only the "%" entry,
    /// so the laboratory criterion stops narrowing the search. UpdateAfterCallBack re-renders the
    /// list in the callback response.
    /// </summary>
    protected void ChkLaboratory_CheckedChanged(object sender, EventArgs e)
    {
        DrpLaboratory.Enabled = ChkLaboratory.Checked;
        this.FillDrps();
        DrpLaboratory.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// In PRODUCTION mode, brings the database in line with the session list in two passes: entries
    /// that MulticriteriaSearchResultGet does not find by ResultCode are inserted, then stored
    /// results whose code is missing from the session list are deleted. The session list is then
    /// pushed into the header chosen by CallCenterMode, FormDataHeader for FollowUp or
    /// FormDataHeaderExceptional for SaisieExep, and any other value updates neither. IsFormLoaded
    /// is reset and the opener reload is queued in every mode.
    /// </summary>
    private void NewSerach()
    {
        if (Mode == "PRODUCTION")
        {
            foreach (MulticriteriaSearchResult omSR in (List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"])
            {
                if (string.IsNullOrEmpty(ProjectManager.MulticriteriaSearchResultGet("ResultCode", ProjectCode, PatientCode, QuestionCode, omSR.ResultCode, "", Profile.Culture).ResultCode))
                {
                    ProjectManager.MulticriteriaSearchResultInsert("Insert", omSR);
                }
            }
            //Suppression des résultats retirés de la sélection
            foreach (MulticriteriaSearchResult omSR in ProjectManager.MulticriteriaSearchResultList("QuestionCode", ProjectCode, PatientCode, QuestionCode, "", Profile.Culture))
            {
                if (!((List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"]).Exists(o => o.ResultCode == omSR.ResultCode))
                {
                    ProjectManager.MulticriteriaSearchResultDelete("ResultCode", omSR);
                }
            }

            if (CallCenterMode == "FollowUp")
            {
                ((FormDataHeader)Session["FormDataHeader"]).UpdateQuestionSearch(QuestionCode, (List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"]);
            }
            if (CallCenterMode == "SaisieExep")
            {
                ((FormDataHeader)Session["FormDataHeaderExceptional"]).UpdateQuestionSearch(QuestionCode, (List<MulticriteriaSearchResult>)Session["MulticriteriaSearchResultList"]);
            }
        }
        Session["IsFormLoaded"] = false;

        //Rechargement de la fenetre opener
        Anthem.Manager.AddScriptForClientSideEval(String.Format("if(window.opener)window.opener.location=window.opener.location;"));
    }

    #endregion
}
}
