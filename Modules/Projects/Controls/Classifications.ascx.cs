/*
 * Lets a user manage which therapeutic class-2 codes are linked to a class-1 code that a web part
 * provider supplies through the consumer method. The class-1 code is kept in session, and two list
 * boxes are built from it: linked codes, and the reference codes not yet linked. The two image
 * buttons delete or insert links through BLL.ProjectManager, then rebuild both lists. A label
 * lists the treatments that depend on the selected class-1/class-2 pair, grouped by module and
 * indented by depth. Export reuses the linked list cached in Session["ClassificationList"], so
 * that list must have been filled first.
 */
namespace Modules.Projects.Controls {
    using Commun = Objects.Commun.Commun;
    using System;
    using System.Web;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;

using System.Collections.Generic;
using Objects.Commun;
using Objects.Projects;
using Objects.Users;

using Objects.Editions;public class Modules_Projects_Controls_Classifications:System.Web.UI.UserControl {

    #region "Private members"

    #endregion

    #region "Public properties"

    /// <summary>
    /// Backed by session rather than view state, so the value survives postbacks and is shared by
    /// anything in the same session reading this key. Returns an empty string when nothing has been
    /// stored.
    /// </summary>
    public string TherapeuticClass1Code {
        get {
            if (Session["C_TherapeuticClass1Code"] != null) return Session["C_TherapeuticClass1Code"].ToString(); else return "";
        }
        set { Session["C_TherapeuticClass1Code"] = value; }
    }

    #endregion

    #region "Protected controls"

    protected global::Anthem.ImageButton ImgBtnExport;

    protected global::Anthem.Panel PnlAuthorization;

    protected global::Anthem.Label LblSelectedTherapeuticClass2;

    protected global::Anthem.ListBox LstSelectedTherapeuticClass2;

    protected global::Anthem.ImageButton ImgBtnSelectDroite;

    protected global::Anthem.ImageButton ImgBtnSelectGauche;

    protected global::Anthem.Label LblTherapeuticClass2;

    protected global::Anthem.ListBox LstTherapeuticClass2;

    protected global::Anthem.Label LblDep;

    protected global::Anthem.Panel PnlDep;

    /// <summary>
    /// Filled only on export; its first two column headers also become the export filter labels in
    /// LstFilter.
    /// </summary>
    protected global::AnthemExtensions.GridView GvClassification;

    #endregion

    #region "Shared providers"

    #endregion

    #region "Shared accessors"

    #endregion

    #region "Public methods"

    #endregion

    #region "Consumer"

    #region "Consommateur therapeuticClass1Code"

    /// <summary>
    /// Web part consumer endpoint, invoked by the connections framework with the provider's shared
    /// interface through the connection point named "FournisseurConsommateur".
    /// </summary>
    [System.Web.UI.WebControls.WebParts.ConnectionConsumer("FournisseurConsommateur")]
    public void Consommation(Objects.Projects.IPartageTherapeuticClass1Code c) {

        // The lists are reloaded only when the shared code actually changes. Both the linked list
        // and the available list are refilled here.
        if (this.TherapeuticClass1Code != c.TherapeuticClass1Code) {
            // Must be stored before the fills, because both fill methods read the class-1 code
            // from this property.
            this.TherapeuticClass1Code = c.TherapeuticClass1Code;
            this.FillLstSelectedTherapeuticClass2();
            this.FillLstTherapeuticClass2();
        }
    }



    #endregion

    #endregion

    #region "Private methods"
    #region "FillLstSelectedTherapeuticClass2"
    /// <summary>
    /// Asks the business layer for the links in "Class1Code" mode and caches the result in session.
    /// FillGridView and the export handler read that cache, so an export reflects the list as of
    /// its last refill.
    /// </summary>
    private void FillLstSelectedTherapeuticClass2() {
        LstSelectedTherapeuticClass2.Items.Clear();
        Session["ClassificationList"] = BLL.ProjectManager.ClassificationList("Class1Code",this.TherapeuticClass1Code,Profile.Culture);       
        ListItem obj;
        foreach (Classification itemListClass in (List<Classification>)Session["ClassificationList"]) {
            obj = new ListItem(itemListClass.TherapeuticClass2Label, itemListClass.TherapeuticClass2Code);
            LstSelectedTherapeuticClass2.Items.Add(obj);
        }        
        this.LstSelectedTherapeuticClass2.AutoUpdateAfterCallBack=true;
        // The list was just cleared and refilled, so no item is selected and SelectedValue is an
        // empty string. The key is therefore the class-1 code plus a trailing hyphen, which resets
        // the dependency panel.
        FillDep(this.TherapeuticClass1Code + "-" + this.LstSelectedTherapeuticClass2.SelectedValue, "THERAPEUTICCLASS1THERAPEUTICCLASS2");
        Commun.SortLst(this.LstSelectedTherapeuticClass2, true);
        
    }

    #endregion

    #region "FillLstTherapeuticClass2"

    /// <summary>
    /// Starts from the full THERAPEUTICCLASS2 reference list, then removes every code returned for
    /// this class-1 code in "All" mode. The remainder is what can still be linked.
    /// </summary>
    private void FillLstTherapeuticClass2() {
     
        List<Classification> lstClass = new List<Classification>();       
        LstTherapeuticClass2.Items.Clear();       
        lstClass = BLL.ProjectManager.ClassificationList("All", TherapeuticClass1Code,Profile.Culture);       
        Commun.FillLstReferenciel("THERAPEUTICCLASS2", this.LstTherapeuticClass2);

        ListItem obj;       
        foreach (Classification itemListClass in lstClass) {
            obj = new ListItem(itemListClass.TherapeuticClass2Label, itemListClass.TherapeuticClass2Code);
            // ListItem equality compares both Text and Value, so an item is removed only when its
            // label and code both match the reference entry.
            if (LstTherapeuticClass2.Items.Contains(obj)) LstTherapeuticClass2.Items.Remove(obj);
        }
        Commun.SortLst(this.LstTherapeuticClass2, true);
        this.LstTherapeuticClass2.AutoUpdateAfterCallBack = true;
        
    }

    #endregion


    #region "AddSabierToControls"

    /// <summary>
    /// Called on every request, not only the first load, so the buttons get this setup again after
    /// each postback.
    /// </summary>
    private void AddSabierToControls() {
        Commun.AddSurvol(this.ImgBtnExport);
        Commun.AddSurvol(this.ImgBtnSelectDroite);
        Commun.AddSurvol(this.ImgBtnSelectGauche);
    }

    #endregion

    #region "InitializeGlobalisation"

    /// <summary>
    /// Runs only on the first load. It sets the culture-dependent texts and grid headers, and
    /// decides whether the two move buttons are shown.
    /// </summary>
    private void InitializeGlobalisation() {        
        this.ImgBtnSelectDroite.ToolTip = Resources.Commun.LblSelectGauche;
        this.ImgBtnSelectGauche.ToolTip = Resources.Commun.LblSelectDroite;
        this.LblSelectedTherapeuticClass2.Text = Resources.Projects.LblSelectedTherapeuticClass2;
        this.LblTherapeuticClass2.Text = Resources.Projects.LblAvailableTherapeuticClass2;
        this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
        this.GvClassification.Columns[0].HeaderText=Resources.Projects.LblTherapeuticClass1;
                this.GvClassification.Columns[1].HeaderText = Resources.Projects.LblTherapeuticClass2;
        this.GvClassification.DataBind();
        // Hidden by default. Any single UPDATE authorization for the classification treatment
        // makes both visible again; other authorization codes leave them hidden.
        this.ImgBtnSelectDroite.Visible = false;
        this.ImgBtnSelectGauche.Visible = false;
        List<TreatmentAuthorization> lstAuth = new List<TreatmentAuthorization>();
        lstAuth = BLL.UserManager.TreatmentAuthorizationList("UserTreat",this.Page.User.Identity.Name, Objects.Commun.Commun.CLASSIFICATIONTREAT,Profile.Culture);
        foreach (TreatmentAuthorization itemAuth in lstAuth)
        {
            if (itemAuth.AuthorizationCode=="UPDATE") {
                this.ImgBtnSelectDroite.Visible = true;
                this.ImgBtnSelectGauche.Visible = true;
            }
            
        }
        // Tells Anthem to re-render the buttons in the callback response so the visibility change
        // reaches the client.
        ImgBtnSelectDroite.UpdateAfterCallBack = true;
        ImgBtnSelectGauche.UpdateAfterCallBack = true;
    }
    #endregion

    #region "HasUpdateAuthorization"

    /// <summary>
    /// Repeats the authorization query made for button visibility, so each click handler checks the
    /// right on the server instead of relying only on the button being hidden.
    /// </summary>
    private bool HasUpdateAuthorization() {
        List<TreatmentAuthorization> lstAuth = BLL.UserManager.TreatmentAuthorizationList("UserTreat", this.Page.User.Identity.Name, Objects.Commun.Commun.CLASSIFICATIONTREAT, Profile.Culture);
        foreach (TreatmentAuthorization itemAuth in lstAuth) {
            if (itemAuth.AuthorizationCode == "UPDATE") return true;
        }
        return false;
    }

    #endregion

    #endregion

    #region "Events"

    #region "Page events"
    #region "Page_Load"

    protected void Page_Load(object sender, System.EventArgs e) {


        // Runs on postbacks too, unlike the initialisation below.
        this.AddSabierToControls();

        //Page is loaded for first time.
        if (!IsPostBack) {

            // Texts and visibility are set before the lists are filled. The consumer method can
            // fill the lists again later in the same request if the shared code differs.
            this.InitializeGlobalisation();
            this.FillLstSelectedTherapeuticClass2();
            this.FillLstTherapeuticClass2();
        }

    }
    #endregion

    #region "FillGridView"
    /// <summary>
    /// Binds the session cache written by FillLstSelectedTherapeuticClass2, not a fresh query.
    /// </summary>
    private void FillGridView() {

        this.GvClassification.DataSource =Session["ClassificationList"];
        this.GvClassification.DataBind();
        this.GvClassification.UpdateAfterCallBack = true;

    }

    #endregion

    #endregion

    #region "Imagebutton Export "

    /// <summary>
    /// Binds the grid, converts the cached links into export rows, and hands title, rows, filters,
    /// report path and file name to the export setup. The option window opens only when there is at
    /// least one row.
    /// </summary>
    protected void ImgBtnExport_Click(object sender, System.Web.UI.ImageClickEventArgs e) {
        

        FillGridView();        
        List<EditionData> lstEdition = this.ListEdition((List<Classification>)Session["ClassificationList"]);        
        List<EditionFilter> lstFilter = this.LstFilter(); 
        Edition.InitDataExport(this.GetTitle(), lstEdition, lstFilter, this.GetPath(), this.GetFilterLabel(), this.GetFilterLabelForPDF(), this.GetFileName());        
        // The bound grid object itself is stored in session under "GridView".
        Session["GridView"]=this.GvClassification;        
        // The popup URL is built from the site path in session. An empty export shows an alert
        // instead.
        if (lstEdition.Count!=0)
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        else
            BLL.MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
    }

    #region "GetFilName"
    /// <summary>
    /// Side effect: the user's temp directory is cleared each time a file name is built. The name
    /// is the user name, an underscore, and the page title after its last colon plus one more
    /// character. For example, user1 with title "Projects: Classifications" gives
    /// "user1_Classifications".
    /// </summary>
    private string GetFileName() {
        //Clear temp directory
        Objects.Commun.Commun.ClearTemp(this.Page.User.Identity.Name);

        // With no colon in the title, LastIndexOf gives -1 and Substring(1) drops only the first
        // character. A title ending in a colon makes the start index exceed the length and
        // Substring throws.
        return this.Page.User.Identity.Name + "_" + this.Page.Title.Substring(this.Page.Title.LastIndexOf(':') +2);

    }
    #endregion

    #region "GetPath"
    private string GetPath() {
        // Turns the site-relative report path into a physical path on the server.
        return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() +  "/Reports/Projects/"  + "Classifications.rpt");
    }

    #endregion

    #region "GetTitle"
    private string GetTitle()
    {
        // The title label key is the classification treatment code with "01" appended, looked up
        // in the "SIMEDITION" reference set for the user's culture.
        string keyCode = Objects.Commun.Commun.CLASSIFICATIONTREAT + "01";
        return BLL.CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
    }

    #endregion

    #region "LstFilter"
    private List<EditionFilter> LstFilter() {

        List<EditionFilter> lstFilter = new List<EditionFilter>();         
        // One filter per grid column, labelled with the header set in InitializeGlobalisation and
        // carrying an empty value.
        lstFilter.Add(new EditionFilter(this.GvClassification.Columns[0].HeaderText, ""));
        lstFilter.Add(new EditionFilter(this.GvClassification.Columns[1].HeaderText, ""));
        return lstFilter;

    }
    #endregion

    #region "ListEdition"

    /// <summary>
    /// Produces one export row per classification: class-1 label, class-2 label, and the user's
    /// theme in field 10. An empty input gives an empty list, which sends the export handler to its
    /// alert.
    /// </summary>
    public List<EditionData> ListEdition(List<Classification> lstData) {
        List<EditionData> lstEditionData = new List<EditionData>(); 
        EditionData objEditionData;        
        foreach (Classification objtemp in lstData) {
            objEditionData = new EditionData();            
            objEditionData.DataField1 = objtemp.TherapeuticClass1Label;
            objEditionData.DataField2 = objtemp.TherapeuticClass2Label;                    
            objEditionData.DataField10 = Profile.Theme;                       
            lstEditionData.Add(objEditionData);
        }
        return lstEditionData;
    }

    #endregion

    #region "GetFilterLabel"
    private string GetFilterLabel() {
        return "";
    }

    #endregion

    #region "GetFilterLablelForPdf"
    private string GetFilterLabelForPDF() {
        return "";
    }

    #endregion

    #endregion

    #region "Imagbutton ImgBtnSelectDroit "

    /// <summary>
    /// Deletes the links of the selected linked codes, each only if nothing depends on its
    /// class-1/class-2 pair. The loop stops at the first pair with dependencies. For selections A,
    /// B, C where B is in use, A is deleted and B and C stay. Both lists are then rebuilt.
    /// </summary>
    protected void ImgBtnSelectDroite_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

        if (!this.HasUpdateAuthorization()) return;

        //Loop for selected item in the first ListBox
        int nbAssociated;
        Classification objClassification;        
        foreach (ListItem obj in this.LstSelectedTherapeuticClass2.Items) {

            //Remove    
            if (obj.Selected == true) {
                // Uses the same "class1-class2" key format and keyword as FillDep, so the count
                // matches what the dependency panel shows.
                nbAssociated = Commun.DependencyCount("00", "THERAPEUTICCLASS1THERAPEUTICCLASS2", this.TherapeuticClass1Code + "-" + obj.Value);

                if (nbAssociated == 0) {

                    //Remove from secondlistbox
                    objClassification = new Classification();
                    objClassification.TherapeuticClass1Code = this.TherapeuticClass1Code;
                    objClassification.TherapeuticClass2Code = obj.Value;
                    objClassification.CreatedDate = System.DateTime.Now;
                    objClassification.CreatedBy = this.Page.User.Identity.Name;
                    objClassification.ModifiedDate = System.DateTime.Now;
                    objClassification.ModifiedBy = this.Page.User.Identity.Name;
                    objClassification.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.ClassificationDelete("Class2Code", objClassification);
                } else {                   
                    BLL.MessageManager.AlertMsg(Resources.Messages.LblCantDeleted);
                    break;
                }
            }
        }
        FillLstSelectedTherapeuticClass2();
        FillLstTherapeuticClass2();
    }


    #endregion

    #region "Imagbutton ImgBtnSelectGauche "

    /// <summary>
    /// Inserts one link for each selected available code, with no dependency check. The lists are
    /// rebuilt afterwards so inserted codes move from the available list to the linked one.
    /// </summary>
    protected void ImgBtnSelectGauche_Click(object sender, System.Web.UI.ImageClickEventArgs e) {

       if (!this.HasUpdateAuthorization()) return;

       Classification classification;
        //Loop for selected item in the first ListBox
        foreach (ListItem obj in this.LstTherapeuticClass2.Items) {

            if (obj.Selected == true) {
                //Ajouter
                classification = new Classification();
                classification.TherapeuticClass1Code = this.TherapeuticClass1Code;
                classification.TherapeuticClass2Code = obj.Value;
                classification.CreatedDate = System.DateTime.Now;
                classification.CreatedBy = this.Page.User.Identity.Name;
                classification.ModifiedDate = System.DateTime.Now;
                classification.ModifiedBy = this.Page.User.Identity.Name;
                classification.LastUpdate = System.DateTime.Now;
                BLL.ProjectManager.ClassificationInsert("Insert", classification);
            }
        }

        this.FillLstSelectedTherapeuticClass2();
        this.FillLstTherapeuticClass2();
    }

    #endregion

     #region "LstSelectedTherapeuticClass2 SelectedIndexChanged"

    protected void LstSelectedTherapeuticClass2_SelectedIndexChanged(object sender, System.EventArgs e) {
        // With several items selected, SelectedValue is the first selected one, so the panel shows
        // that pair only.
        this.FillDep(this.TherapeuticClass1Code + "-" + this.LstSelectedTherapeuticClass2.SelectedValue, "THERAPEUTICCLASS1THERAPEUTICCLASS2"); 
    }


    #endregion
    #region "NumModule"
    /// <summary>
    /// Numbers dependancy by module
    /// </summary>
    /// <param name="lstobjtreat">lsttreatment</param>
    /// <remarks></remarks>
    private List<string> Nummodule(List<Treatment> lstobjtreat) {
        // Sorts the caller's list in place by module code, then keeps each distinct module code
        // once, in sorted order.
        lstobjtreat.Sort(new TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
        List<string> lstnummodule = new List<string>();
        foreach (Treatment obj in lstobjtreat) {
            if (!lstnummodule.Contains(obj.ModuleCode)) {
  
                lstnummodule.Add(obj.ModuleCode);
            }

        }
        return lstnummodule;
    }

    #endregion

    #region "GetTreatmentByModule"
    /// <summary>
    /// Returns a new list holding only the treatments of the given module. It also re-sorts the
    /// caller's list in place as a side effect.
    /// </summary>
    private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, string module) {
        lstobjtreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
        List<Treatment> listtreat = new List<Treatment>();
        foreach (Treatment obj in lstobjtreat) {
            if (obj.ModuleCode == module) {
                listtreat.Add(obj);
            }
        }

        return listtreat;
    }

    #endregion

    #region "GetTreatmentPus"
    /// <summary>
    /// Renumbers Orderdep in place into consecutive depth levels, adding one whenever a value rises
    /// above the previous one. The input is expected in ascending order. For example, 0,0,2,2,5
    /// becomes 0,0,1,1,2, and 3,3 becomes 1,1 because the first value is compared with 0.
    /// </summary>
    private void GetTreatmentPus(List<Treatment> lstobjtreat) {
        int cpt = 0;
        int prev = 0;
        foreach (Treatment obj in lstobjtreat) {
            if (obj.Orderdep > prev)
                cpt++;
            prev = obj.Orderdep;
            obj.Orderdep = cpt;
        }

    }
    #endregion

    #region "FillDep"
    private void FillDep(string code, string keyWord) {
        List<Treatment> lstDependancy = new List<Treatment>();
        // The same "00" prefix and "class1-class2" key are used by the dependency count before
        // deletion.
        lstDependancy = Objects.Commun.Commun.DependencyList("00", keyWord, code, Profile.Culture);
        if (lstDependancy.Count > 0) {
            List<string> lstnumModule = new List<string>();
            lstnumModule = Nummodule(lstDependancy);
            // The label is rebuilt as HTML: a header, then each module's treatments in depth
            // order.
            LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
            foreach (string module in lstnumModule) {
                List<Treatment> lstDependancyByModule = new List<Treatment>();
                lstDependancyByModule = GetTreatmentByModule(lstDependancy, module);
                // Sorting by Orderdep before renumbering is required, because GetTreatmentPus only
                // counts rises between neighbours.
                lstDependancyByModule.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                GetTreatmentPus(lstDependancyByModule);
                foreach (Treatment obj in lstDependancyByModule) {

                    // Levels 0 to 3 get progressively lighter styling and indentation. Treatments
                    // at level 4 or deeper produce no line.
                    switch (obj.Orderdep) {
                        case 0:
                            LblDep.Text += "<span style='color: #7E8296'><strong>-" + obj.TreatmentLabel + "</strong></span></BR>";
                            break;
                        case 1:
                            LblDep.Text += "<span style='color: #7E8296'>&nbsp;-" + obj.TreatmentLabel + "</span></BR>";
                            break;
                        case 2:
                            LblDep.Text += "<span style='color: #999EB6'>&nbsp;-" + obj.TreatmentLabel + "</span></BR>";
                            break;
                        case 3:
                            LblDep.Text += "<span style='color: #BFC5E4'>&nbsp;-" + obj.TreatmentLabel + "</span></BR>";
                            break;
                    }
                }
            }
        }
        else {
            // Shown when no treatment depends on the pair, including the empty-selection key set
            // after a refill.
            LblDep.Text = Resources.Messages.EmptyDepandancy;
        }

    }
    #endregion

    #endregion

    #region "Properties"
    /// <summary>
    /// Typed view of the user profile, which supplies Culture for the business queries and Theme
    /// for the export rows.
    /// </summary>
    protected new ProfileCommon Profile {
        get {
            return (ProfileCommon)this.Context.Profile;
        }
    }
    protected new ASP.global_asax ApplicationInstance {
        get {
            return (ASP.global_asax)this.Context.ApplicationInstance;
        }
    }
    #endregion
}
}
