/*
 * Edits one delivery line of a project's quotas in a popup form, working on a list of QuotasDetail
 * rows and a selected row and page index that must already be in Session. On first load it reads
 * the page size, takes the project and intervening keys from the query string, fills the function,
 * deliverer, doctor and structure dropdowns, then copies the selected row into the form. The
 * structure list depends on the chosen doctor, and the delivery address text depends on the chosen
 * structure, so each dropdown change refills the one below it. Saving checks the form, keeps the
 * per-doctor header total in step with the change, writes the detail row and reloads the opener
 * window.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data;
using System.Data.SqlClient;
using BLL;
using Objects;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
public partial class Modules_Projects_Controls_QuotasDetailsEdit : System.Web.UI.UserControl
{
        /// <summary>
        /// Typed access to the user's profile; its Theme and Culture set the calendar skin and the
        /// culture passed to every BLL lookup here.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
    protected Anthem.Label LblFunction;
    protected Anthem.DropDownList DrpFunction;
    protected Anthem.Label LblDoctor;
    protected Anthem.DropDownList DrpDoctor;
    protected Anthem.Label LblStruct;
    protected Anthem.DropDownList DrpStruct;
    protected Anthem.Label LblDate;
    protected Privetec.Web.Controls.DatePicker DTPDate;
    protected Anthem.Label LblQte;
    protected Anthem.TextBox TxtQte;
    protected Anthem.Label LblLivredBy;
    protected Anthem.DropDownList DrpLivredBy;
    protected Anthem.Label LblLivredIn;
    protected Anthem.TextBox TxtLivredIn;
    protected Anthem.Label LblDetail;
    protected Anthem.ImageButton ImgBtnSave;
    protected Anthem.ImageButton ImgBtnCancel;
    #region Session

    /// <summary>
    /// Rows being edited are shared through Session under a fixed key; when none are stored, an
    /// empty list is created and stored, so the getter never returns null and later reads get that
    /// same list.
    /// </summary>
    public List<QuotasDetail> CurrentViewList
    {
        get
        {
            if (Session["QuotasDetailCurrentViewList"] != null)
            {
                return ((List<QuotasDetail>)Session["QuotasDetailCurrentViewList"]);
            }
            else
            {
                Session["QuotasDetailCurrentViewList"] = new List<QuotasDetail>();
                return ((List<QuotasDetail>)Session["QuotasDetailCurrentViewList"]);
            }
        }
        set { Session["QuotasDetailCurrentViewList"] = value; }
    }

    /// <summary>
    /// Empty string, not null, when Session has no project; ImgBtnSave_Click treats empty as
    /// missing and saves nothing.
    /// </summary>
    public string ProjectCode
    {
        get
        {
            if (Session["E_ProjectCode"] != null)
            { return (Session["E_ProjectCode"].ToString()); }
            else
            { return (""); }
        }
        set { Session["E_ProjectCode"] = value; }
    }

    /// <summary>
    /// Set from the query string on first load and empty when absent; the doctor shown in the form
    /// comes from the stored row, not from this value.
    /// </summary>
    public string InterveningKey
    {
        get
        {
            if (Session["E_InterveningKey"] != null)
            { return (Session["E_InterveningKey"].ToString()); }
            else
            { return (""); }
        }
        set { Session["E_InterveningKey"] = value; }
    }

    /// <summary>
    /// Rows per page of the list; 0 when unset, in which case FillEdit adds no page offset and
    /// Page_Load skips the page count.
    /// </summary>
    public int RowByPage
    {
        get
        {
            if (Session["E_RowByPage"] != null)
            { return (Convert.ToInt32(Session["E_RowByPage"])); }
            else
            { return (0); }
        }
        set { Session["E_RowByPage"] = value; }
    }

    /// <summary>
    /// Page count, 0 when unset; Page_Load recomputes it from the list size on first load.
    /// </summary>
    public int NumPage
    {
        get
        {
            if (Session["E_NumPage"] != null)
            { return (Convert.ToInt32(Session["E_NumPage"])); }
            else
            { return (0); }
        }
        set { Session["E_NumPage"] = value; }
    }
    #endregion

    #region Page Background
    protected void Page_Load(object sender, EventArgs e)
    {
        AddSabierToControls();
             // Runs on every request, postbacks and callbacks included, unlike the setup below,
             // which runs only on the first request.
             LblDetail.Text = Resources.Messages.MsgRequiredField;

        if (!Page.IsPostBack)
        {
            //Evenement
            TxtLivredIn.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");

            //DTPDate
            Commun.ApplySkinToCalendar(DTPDate, Profile.Theme, Profile.Culture);

            //Parameters
            RowByPage = Convert.ToInt32(BLL.CommunManager.ParametersGet("Code", "03").Value);
            // Ceiling division guarded against a zero page size: with 23 rows and 10 per page, 23
            // / 10 = 2 and the remainder 3 adds one page, giving 3.
            if (RowByPage > 0)
            {
                NumPage = CurrentViewList.Count / RowByPage;
                if (CurrentViewList.Count % RowByPage != 0)
                { NumPage = NumPage + 1; }
            }

            //Query Get
            //Projet
            if (Request.QueryString["ProjectCode"] != null)
            { ProjectCode = Request.QueryString["ProjectCode"].ToString(); }

            //Intervenant
            if (Request.QueryString["InterveningKey"] != null)
            { InterveningKey = Request.QueryString["InterveningKey"].ToString(); }

            // Functions must be filled before deliverers, which are fetched for the selected
            // function, and doctors must be filled before FillEdit selects one.
            FillDrpFunction();
            FillDrpIntervenning();
            FillDrpActor(DrpDoctor, "2");
            FillDrpWorkPlace();

            InitializationGlobalisation();
            Commun.TextBoxNumerique(TxtQte);
            // The unboxing cast needs Session to hold an int for the selected row; FillEdit reads
            // the page index the same way.
            FillEdit((int)Session["QuotasDetailCurrentIndex"]);
            TxtQte.Focus();
        }
    }

    /// <summary>
    /// Turns the row index within the current page into an index in the whole list: page 2 with 10
    /// rows per page and row 3 gives 3 + 2 × 10 = 23. If the list is shorter than that, the form
    /// stays blank.
    /// </summary>
    private void FillEdit(int index)
    {
        int k = (int)Session["QuotasDetailCurrentPageIndex"];
        if (k != 0)
        { index += k * RowByPage; }
        if (CurrentViewList.Count > index)
        {
            QuotasDetail ptiEdit = CurrentViewList[index];
            DrpDoctor.SelectedValue = ptiEdit.InterveningKey;
            // Structures depend on the doctor, so they are refilled before the structure is
            // selected; this also writes the structure's address, which the stored LivredIn below
            // then overwrites.
            FillDrpWorkPlace();
            TxtQte.Text = ptiEdit.LivredQuantity.ToString();
            DTPDate.DateValue = ptiEdit.LivredDate;
            
            Session["QuotaDetailSelectedInterveningKey"] = ptiEdit.InterveningKey;
            Session["QuotaDetailSelectedLivredDate"] = ptiEdit.LivredDate;
            DrpLivredBy.SelectedValue = ptiEdit.LivredByCode;
            DrpStruct.SelectedValue = ptiEdit.StructCode;
            TxtLivredIn.Text = ptiEdit.LivredIn;
            
        }
    }
    #endregion

    #region ComonFunctions

    /// <summary>
    /// Passes both image buttons to Commun.AddSurvol on every request, postbacks included.
    /// </summary>
    private void AddSabierToControls()
    {
        Commun.AddSurvol(ImgBtnCancel);
        Commun.AddSurvol(ImgBtnSave);
    }
    #endregion ComonFunctions
    #region  InitializationGlobalisation
    /// <summary>
    /// Labels and tooltips come from resource files, so the form follows the request culture.
    /// </summary>
    private void InitializationGlobalisation()
    {
        ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
        ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

        LblFunction.Text = Resources.Commun.LblFunction;
        LblDoctor.Text = Resources.Projects.LblDoctor;
        LblDate.Text = Resources.Projects.LblLivredDate;
        LblQte.Text = Resources.Projects.LblQte;
        LblStruct.Text = Resources.Projects.LblMedicalUnit;
        LblLivredBy.Text = Resources.Projects.LblLivredBy;
        LblLivredIn.Text = Resources.Projects.LblLivredIn;
    }

    /// <summary>
    /// Lists people for the selected function as "Name FirstName", keyed by InterveningKey; a key
    /// already listed is skipped, so the first row for each key wins. A DataSet with no tables
    /// leaves the list empty.
    /// </summary>
    private void FillDrpIntervenning()
    {
        DrpLivredBy.Items.Clear();
        DataSet loDs = new DataSet();
        loDs = BLL.CommunManager.InterveningList("FunctionCode", DrpFunction.SelectedValue, "", "");
        if (loDs.Tables.Count == 0)
        { return; }
        DataView dvRMAnomaly = new DataView(loDs.Tables[0]);
        string rmanomalytype = "%";
        // The pattern is only wildcards ('%%%'), so the filter matches any function code string
        // and narrows nothing beyond what InterveningList returned.
        dvRMAnomaly.RowFilter = " " + "FunctionCode" + " LIKE " + "'%" + rmanomalytype + "%'";

        foreach (DataRow lw_Dr in dvRMAnomaly.ToTable().Rows)
        {
            if (DrpLivredBy.Items.FindByValue(lw_Dr["InterveningKey"].ToString()) == null)
            {
                DrpLivredBy.Items.Add(new ListItem(lw_Dr["Name"].ToString() + " " + lw_Dr["FirstName"].ToString(), lw_Dr["InterveningKey"].ToString()));
            }
        }
        Commun.SortDrp(DrpLivredBy, true);
        // Marks the list to be sent back after callbacks, so a function change shows up in the
        // browser.
        DrpLivredBy.AutoUpdateAfterCallBack = true;
    }
    /// <summary>
    /// Role "5" lists the project's patients, shown and keyed by patient code; any other role lists
    /// project actors of that role by name. Duplicate keys are dropped. The page only calls it with
    /// "2", for the doctor list.
    /// </summary>
    private void FillDrpActor(Anthem.DropDownList DrpActor, string role)
    {
        DrpActor.Items.Clear();
        List<ProjectActor> projectactor = new List<ProjectActor>();
        List<Patient> patient = new List<Patient>();
        if (role != "5")
        {
            projectactor = BLL.ProjectManager.ProjectActorList("Role", ProjectCode, "", role, Profile.Culture);

            foreach (ProjectActor pa in projectactor)
            {
                if (DrpActor.Items.FindByValue(pa.Actor) == null)
                { DrpActor.Items.Add(new ListItem(pa.ActorName, pa.Actor)); }
            }
        }
        else
        {
            patient = BLL.ProjectManager.PatientList("ProjectCode", ProjectCode, Profile.Culture);

            foreach (Patient pat in patient)
            {
                if (DrpActor.Items.FindByValue(pat.PatientCode) == null)
                { DrpActor.Items.Add(new ListItem(pat.PatientCode, pat.PatientCode)); }
            }
        }
        Commun.SortDrp(DrpActor, true);
        DrpActor.UpdateAfterCallBack = true;
    }
    /// <summary>
    /// With no doctor selected the structure list stays empty. Each entry reads "(type) name" and
    /// is keyed by FieldCode. It ends by refreshing the delivery address for whichever structure is
    /// now selected.
    /// </summary>
    private void FillDrpWorkPlace()
    {
        DrpStruct.Items.Clear();
        List<WorkPlace> wp = new List<WorkPlace>();
        if (DrpDoctor.SelectedValue != "")
        {
            wp = BLL.ProjectManager.WorkPlacesList("ChoicedSector", DrpDoctor.SelectedValue, ProjectCode, "", "", "", Profile.Culture);
            foreach (WorkPlace w in wp)
            {
                if (DrpStruct.Items.FindByValue(w.FieldCode) == null)
                { DrpStruct.Items.Add(new ListItem("(" + w.StructTypeLabel + ") " + w.CorporateName, w.FieldCode)); }
            }
        }
        Commun.SortDrp(DrpStruct, true);
        DrpStruct.AutoUpdateAfterCallBack = true;
        FillLivredIn();
    }

    #endregion

    #region EVENEMENT
    protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
    {
        if (Page.IsValid)
        {
            #region InputControl

            // Each failed check returns silently, with no message and nothing written.
            if (DrpDoctor.Items.Count == 0)
            { return; }
            if (TxtQte.Text == "")
            { return; }
            if (!Commun.IsDate(DTPDate.TextValue))
            { return; }
            if (DrpLivredBy.Items.Count == 0)
            { return; }
            if (DrpStruct.Items.Count == 0)
            { return; }
            if (ProjectCode == "")
            { return; }
            #endregion

            QuotasDetail qhOne = new QuotasDetail();
            // Maps page and in-page index to the row's place in the full list, as FillEdit does;
            // if no row is there, nothing is saved.
            int k = Commun.GetIndex((int)Session["QuotasDetailCurrentPageIndex"],RowByPage, (int)Session["QuotasDetailCurrentIndex"]);
            if (CurrentViewList.Count > k)
            {
                qhOne = CurrentViewList[k];
                // A new doctor or date moves the delivery: the old line is deleted, which also takes
                // its quantity off the old doctor's total, and the line is inserted again below. A
                // delivery already stored under the new doctor and date is left as it is.
                bool moved = qhOne.InterveningKey != DrpDoctor.SelectedValue || qhOne.LivredDate != DTPDate.DateValue;
                if (moved)
                {
                    // A non-empty InterveningKey on the returned row means that doctor and date
                    // already hold a delivery, so the save stops before anything changes.
                    if (!string.IsNullOrEmpty(BLL.ProjectManager.QuotasDetailGet("LivredDate", ProjectCode, DrpDoctor.SelectedValue, DTPDate.DateValue, Profile.Culture).InterveningKey))
                    { return; }
                    BLL.ProjectManager.QuotasDetailDelete("LivredDate", qhOne);
                }
                QuotasHeader qhheader = new QuotasHeader();
                // Header for the doctor now chosen; an empty InterveningKey means none exists yet.
                qhheader = BLL.ProjectManager.QuotasHeaderGet("InterveningKey", qhOne.ProjectCode, DrpDoctor.SelectedValue, Profile.Culture);
                if (string.IsNullOrEmpty(qhheader.InterveningKey))
                {
                    qhheader.ProjectCode = ProjectCode;
                    qhheader.InterveningKey = DrpDoctor.SelectedValue;
                    // A new header starts with this delivery's quantity as its delivered total,
                    // and zero offered and needed.
                    qhheader.LivredQuantity =Convert.ToInt32(TxtQte.Text);
                    qhheader.OfferedQuantity =0;
                    qhheader.NeededQuantity = 0;
                    qhheader.CreatedBy = Page.User.Identity.Name;
                    qhheader.ModifiedBy = Page.User.Identity.Name;
                    qhheader.CreatedDate = System.DateTime.Now;
                    qhheader.ModifiedDate = System.DateTime.Now;
                    qhheader.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.QuotasHeaderInsert("Insert", qhheader);
                }
                else
                {
                    // Unmoved rows add only the change: old 10, new 15 gives +5. Moved rows were
                    // deleted above, so the full new quantity is added: 15 gives +15.
                    int difference = Convert.ToInt32(TxtQte.Text) - (moved ? 0 : qhOne.LivredQuantity);
                    qhheader.ProjectCode = ProjectCode;
                    qhheader.InterveningKey = DrpDoctor.SelectedValue;
                    qhheader.LivredQuantity = qhheader.LivredQuantity + difference;
                    qhheader.CreatedBy = Page.User.Identity.Name;
                    qhheader.ModifiedBy = Page.User.Identity.Name;
                    qhheader.CreatedDate = System.DateTime.Now;
                    qhheader.ModifiedDate = System.DateTime.Now;
                    qhheader.LastUpdate = System.DateTime.Now;
                    BLL.ProjectManager.QuotasHeaderUpdate("Update", qhheader);
                }


                // The row takes the form values before it is written.
                qhOne.LivredQuantity = Convert.ToInt32(TxtQte.Text);
                qhOne.InterveningKey = DrpDoctor.SelectedValue;
                qhOne.LivredDate = DTPDate.DateValue;
                qhOne.LivredByCode = DrpLivredBy.SelectedValue;
                qhOne.StructCode = DrpStruct.SelectedValue;
                qhOne.LivredIn = TxtLivredIn.Text;
                qhOne.CreatedBy = Page.User.Identity.Name;
                qhOne.ModifiedBy = Page.User.Identity.Name;
                qhOne.CreatedDate = System.DateTime.Now;
                qhOne.ModifiedDate = System.DateTime.Now;
                qhOne.LastUpdate = System.DateTime.Now;
                // A moved row was deleted above, so it is inserted again; otherwise it is updated
                // under its unchanged doctor and date.
                if (moved)
                    BLL.ProjectManager.QuotasDetailInsert("Insert", qhOne);
                else
                    BLL.ProjectManager.QuotasDetailUpdate("Update", qhOne);
                // Reloads the window that opened this popup so its list shows the save; the popup
                // itself stays open.
                Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
                
            }
        }
    }
    protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
    {
       // Closes the popup without writing anything.
       Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();")); 
    }

    /// <summary>
    /// A doctor change refills the structures and, through FillDrpWorkPlace, the address.
    /// </summary>
    protected void DrpDoctor_SelectedIndexChanged(object sender, EventArgs e)
    {
        FillDrpWorkPlace();
    }

    protected void DrpStruct_SelectedIndexChanged(object sender, EventArgs e)
    {
        FillLivredIn();
    }

    /// <summary>
    /// A structure code starting with "S" is looked up as a medical structure address, any other,
    /// empty included, as an intervening person's. With no address found (empty AdrCode) the field
    /// is cleared; otherwise it reads address, country, city and postal code, separated by spaces.
    /// </summary>
    private void FillLivredIn()
    {
        Addresses ad = new Addresses();
        string type = "INTERVENING";
        if (DrpStruct.SelectedValue.StartsWith("S"))
        { type = "MEDICALSTRUCT"; }
        ad = BLL.CommunManager.AddressesGet("AdressComplete", DrpStruct.SelectedValue, type, "", Profile.Culture);
        if (!string.IsNullOrEmpty(ad.AdrCode))
        {
            TxtLivredIn.Text = ad.Address + " " +  ad.Country + " " + ad.City+ " " +  ad.PostalCode;
        }
        else
        { TxtLivredIn.Text = ""; }
    }

    /// <summary>
    /// Fills functions from the FUNCTION reference list.
    /// </summary>
    private void FillDrpFunction()
    {
        Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
        Commun.SortDrp(DrpFunction, true);
        DrpFunction.UpdateAfterCallBack = true;
    }

    /// <summary>
    /// Refills the deliverers for the newly chosen function.
    /// </summary>
    protected void DrpFunction_SelectedIndexChanged(object sender, EventArgs e)
    {
        FillDrpIntervenning();
    }
    #endregion
}
}
