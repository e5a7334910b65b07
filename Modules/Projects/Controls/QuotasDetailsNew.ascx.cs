/*
 * Lets a user record one delivered quantity for a doctor on a project, in a popup window.
 * Page_Load copies the project and doctor keys from the query string into session and fills the
 * dropdowns in a fixed order: function, then deliverers filtered by function, then role "2"
 * actors, then workplaces for the selected actor, which in turn fills the delivery address. Save
 * stores a detail row only when none exists for the same project, doctor and date, then creates
 * the doctor's header or adds to its delivered total, and reloads the opener window. Choosing
 * "NEW" in the doctor list swaps to a search panel whose confirm button registers the chosen
 * doctor on the project and returns to the entry panel.
 */
using System;
using System.Text;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data;
using System.Data.SqlClient;
using Anthem;
using System.Collections.Generic;
using Objects.Commun;
using Objects.Projects;

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Projects_Controls_QuotasDetailsNew : System.Web.UI.UserControl
    {
        /// <summary>
        /// The profile's Theme and Culture feed the calendar skin, the item colours and every
        /// culture-aware business call below.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected Anthem.Panel PnlNew;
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
        protected Anthem.Panel PnlSelectIntervenning;
        protected Anthem.Label LblName;
        protected Anthem.TextBox TxtName;
        protected Anthem.Label LblFirstName;
        protected Anthem.TextBox TxtFirstName;
        protected Anthem.ListBox LstIntervenning;
        #region Properties

        /// <summary>
        /// Kept in session under "N_ProjectCode" so later postbacks, which skip the query-string
        /// reading in Page_Load, still see it; returns "" when nothing is stored.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["N_ProjectCode"] != null)
                {
                    return Session["N_ProjectCode"].ToString();
                }
                return "";
            }
            set
            {
                Session["N_ProjectCode"] = value;
            }
        }

        /// <summary>
        /// Session-backed like ProjectCode; its only use here is to preselect a doctor in
        /// FillDrpActor.
        /// </summary>
        public string InterveningKey
        {
            get
            {
                if (Session["N_InterveningKey"] != null)
                {
                    return Session["N_InterveningKey"].ToString();
                }
                return "";
            }
            set
            {
                Session["N_InterveningKey"] = value;
            }
        }

        #endregion

        #region Events Functions Page Load
        protected void Page_Load(object sender, EventArgs e)
        {
            // Hover effects are added on every request, not only on first load.
            AddSabierToControls();

            LblDetail.Text = Resources.Messages.MsgRequiredField;


            // The fills below run only on first load; on postbacks the controls are expected to
            // keep their items and selections between requests.
            if (!Page.IsPostBack)
            {
                // Client-side guard that stops further key entry once the delivery text reaches
                // 250 characters.
                TxtLivredIn.Attributes.Add("onkeypress", "if(this.value.length >= 250) return false;");
                Commun.ApplySkinToCalendar(DTPDate, Profile.Theme, Profile.Culture);

                // Each parameter is copied only when present, so a missing one leaves any earlier
                // session value in place.
                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }

                if (Request.QueryString["InterveningKey"] != null)
                {
                    InterveningKey = Request.QueryString["InterveningKey"].ToString();
                }

                //Initialiser les dropdownlist
                FillDrpFunction();
                // Order matters: this reads DrpFunction.SelectedValue, so FillDrpFunction must run
                // first, and FillDrpWorkPlace reads DrpDoctor's selection, so FillDrpActor must
                // run before it.
                FillDrpIntervenning();
                FillDrpActor(DrpDoctor, "2");
                FillDrpWorkPlace();
                InitializationGlobalisation();

                // The delivery date defaults to the current date and time.
                DTPDate.DateValue = DateTime.Now;

                Commun.TextBoxNumerique(TxtQte);
                TxtQte.Focus();
            }
        }
        #endregion

        #region Helper Functions
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnCancel);
            Commun.AddSurvol(ImgBtnSave);
        }

        private void InitializationGlobalisation()
        {
            ImgBtnSave.ToolTip = Resources.Commun.ImgBtnSave;
            ImgBtnCancel.ToolTip = Resources.Commun.ImgBtnCancel;

            LblDoctor.Text = Resources.Projects.LblDoctor;
            LblDate.Text = Resources.Projects.LblLivredDate;
            LblQte.Text = Resources.Projects.LblQte;
            LblStruct.Text = Resources.Projects.LblMedicalUnit;
            LblLivredBy.Text = Resources.Projects.LblLivredBy;
            LblLivredIn.Text = Resources.Projects.LblLivredIn;

            //Filtre
            LblFunction.Text = Resources.Commun.LblFunction;
            LblName.Text = Resources.Commun.LblName;
            LblFirstName.Text = Resources.Commun.LblFirstName;
        }

        private void FillDrpIntervenning()
        {
            DrpLivredBy.Items.Clear();
            DataSet myDataSet = new DataSet();

            // Deliverers are listed by the selected function; with no table returned the list
            // stays empty, and Save then stops at its DrpLivredBy count check.
            myDataSet = BLL.CommunManager.InterveningList("FunctionCode", DrpFunction.SelectedValue, "", "");

            if (myDataSet.Tables.Count == 0)
            {
                return;
            }

            DataView myDataView = new DataView(myDataSet.Tables[0]);
            string like = "%";
            // The pattern is built only from the fixed wildcard text, so no user input reaches
            // this filter.
            myDataView.RowFilter = " FunctionCode LIKE '%" + like + "%'";

            foreach (DataRow myRow in myDataView.ToTable().Rows)
            {
                // A key that appears on several rows is added once, labelled from the first row
                // seen.
                if (DrpLivredBy.Items.FindByValue(myRow["InterveningKey"].ToString()) == null)
                {
                    DrpLivredBy.Items.Add(new ListItem(myRow["Name"].ToString() + " " + myRow["FirstName"].ToString(), myRow["InterveningKey"].ToString()));
                }
            }

            Commun.SortDrp(DrpLivredBy, true);
            DrpLivredBy.AutoUpdateAfterCallBack = true;
        }

        /// <summary>
        /// Role "5" fills the list with patient codes; any other role lists project actors holding
        /// that role. An empty result leaves a single blank item with value "EMPTY", so the list is
        /// never empty afterwards; otherwise the first sorted item is selected.
        /// </summary>
        private void FillDrpActor(Anthem.DropDownList DrpActor, string role)
        {
            DrpActor.Items.Clear();
            List<ProjectActor> myList = new List<ProjectActor>();
            List<Patient> myPatientsList = new List<Patient>();

            if (role != "5")
            {
                myList = BLL.ProjectManager.ProjectActorList("Role", ProjectCode, "", role, Profile.Culture);

                foreach (ProjectActor myActor in myList)
                {
                    if (DrpActor.Items.FindByValue(myActor.Actor) == null)
                    {
                        DrpActor.Items.Add(new ListItem(myActor.ActorName, myActor.Actor));
                    }
                }
            }
            else
            {
                myPatientsList = BLL.ProjectManager.PatientList("ProjectCode", ProjectCode, Profile.Culture);

                foreach (Patient myPatient in myPatientsList)
                {
                    if (DrpActor.Items.FindByValue(myPatient.PatientCode) == null)
                    {
                        DrpActor.Items.Add(new ListItem(myPatient.PatientCode, myPatient.PatientCode));
                    }
                }
            }
            Commun.SortDrp(DrpActor, true);

            if (DrpActor.Items.Count == 0)
            {
                DrpActor.Items.Add(new ListItem("", "EMPTY"));
            }
            else
            {
                DrpActor.SelectedValue = DrpActor.Items[0].Value;
            }

            Commun.AddItemToDrp(DrpActor, "M");

            // When the session's InterveningKey is among the items, DrpDoctor is set to it,
            // overriding the first-item default chosen above.
            if (DrpActor.Items.FindByValue(InterveningKey) != null)
            {
                DrpDoctor.SelectedValue = InterveningKey;
            }

            // UpdateAfterCallBack makes Anthem re-render the list after this callback;
            // SetItemsColors then recolours DrpDoctor if it holds a "NEW" item.
            DrpActor.UpdateAfterCallBack = true;
            SetItemsColors();
        }

        private void FillDrpWorkPlace()
        {
            DrpStruct.Items.Clear();
            List<WorkPlace> myWorkPlaceList = new List<WorkPlace>();

            // Workplaces load only when a doctor is selected; items read "(type) name" and carry
            // the FieldCode as value, deduplicated by that code.
            if (!string.IsNullOrEmpty(DrpDoctor.SelectedValue))
            {
                myWorkPlaceList = BLL.ProjectManager.WorkPlacesList("ChoicedSector", DrpDoctor.SelectedValue, ProjectCode, "", "", "", Profile.Culture);

                foreach (WorkPlace myWorkPlace in myWorkPlaceList)
                {
                    if (DrpStruct.Items.FindByValue(myWorkPlace.FieldCode) == null)
                    {
                        DrpStruct.Items.Add(new ListItem("(" + myWorkPlace.StructTypeLabel + ") " + myWorkPlace.CorporateName, myWorkPlace.FieldCode));
                    }
                }
            }

            Commun.SortDrp(DrpStruct, true);
            DrpStruct.AutoUpdateAfterCallBack = true;
            // Always refreshes the address, so the delivery text follows whatever workplace ends
            // up selected.
            FillLivredIn();
        }

        /// <summary>
        /// Escapes text for a DataView LIKE filter: *, %, [ and ] are wrapped in brackets so they
        /// match literally, and a quote is doubled so it stays inside the literal. Example: "O'Br%"
        /// becomes "O''Br[%]". Null or empty input returns "".
        /// </summary>
        private static string EscapeLikeValue(string value)
        {
            if (string.IsNullOrEmpty(value))
            {
                return "";
            }

            StringBuilder escaped = new StringBuilder();
            foreach (char c in value)
            {
                if (c == '*' || c == '%' || c == '[' || c == ']')
                {
                    escaped.Append('[').Append(c).Append(']');
                }
                else if (c == '\'')
                {
                    escaped.Append("''");
                }
                else
                {
                    escaped.Append(c);
                }
            }
            return escaped.ToString();
        }

        #endregion

        #region Button Functions
        protected void ImgBtnSave_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {

            // Any failed check below returns without a message; SetItemsColors still runs whenever
            // validation fails.
            if (Page.IsValid)
            {
                //Test the values
                if (DrpDoctor.Items.Count == 0)
                {
                    return;
                }

                if (string.IsNullOrEmpty(TxtQte.Text))
                {
                    return;
                }

                // The date is checked on the picker's text, while the value saved later is
                // DateValue.
                if (!Commun.IsDate(DTPDate.TextValue))
                {
                    return;
                }

                if (DrpLivredBy.Items.Count == 0)
                {
                    return;
                }

                if (DrpStruct.Items.Count == 0)
                {
                    return;
                }


                if (string.IsNullOrEmpty(ProjectCode))
                {
                    return;
                }

                QuotasDetail myQuotasDetail = new QuotasDetail();

                //Si existe pas on l'ajoute
                //On verifie si il ya 1 avec les 3 infos en meme temps
                myQuotasDetail = BLL.ProjectManager.QuotasDetailGet("LivredDate", ProjectCode, DrpDoctor.SelectedValue, DTPDate.DateValue, Profile.Culture);

                if (string.IsNullOrEmpty(myQuotasDetail.InterveningKey))
                {
                    myQuotasDetail.ProjectCode = ProjectCode;
                    myQuotasDetail.InterveningKey = DrpDoctor.SelectedValue;
                    // Convert.ToInt32 throws on text that is not an integer or is outside the
                    // Int32 range.
                    myQuotasDetail.LivredQuantity = Convert.ToInt32(TxtQte.Text);
                    myQuotasDetail.LivredDate = DTPDate.DateValue;

                    // The saved doctor key and date go into session before the insert is made.
                    Session["QuotaDetailSelectedInterveningKey"] = myQuotasDetail.InterveningKey;
                    Session["QuotaDetailSelectedLivredDate"] = myQuotasDetail.LivredDate;

                    myQuotasDetail.LivredByCode = DrpLivredBy.SelectedValue;
                    myQuotasDetail.StructCode = DrpStruct.SelectedValue;
                    myQuotasDetail.LivredIn = TxtLivredIn.Text;

                    myQuotasDetail.CreatedBy = Page.User.Identity.Name;
                    myQuotasDetail.ModifiedBy = Page.User.Identity.Name;
                    myQuotasDetail.CreatedDate = DateTime.Now;
                    myQuotasDetail.ModifiedDate = DateTime.Now;
                    myQuotasDetail.LastUpdate = DateTime.Now;

                    BLL.ProjectManager.QuotasDetailInsert("Insert", myQuotasDetail);




                    //On verifie sil existe une en-tête avec se docteur
                    QuotasHeader myQuotasHeader = new QuotasHeader();
                    // One header per project and doctor holds the running delivered total across
                    // details.
                    myQuotasHeader = BLL.ProjectManager.QuotasHeaderGet("InterveningKey", ProjectCode, DrpDoctor.SelectedValue, Profile.Culture);


                    if (string.IsNullOrEmpty(myQuotasHeader.InterveningKey))
                    {
                        myQuotasHeader.ProjectCode = ProjectCode;
                        myQuotasHeader.InterveningKey = DrpDoctor.SelectedValue;
                        // A new header starts with the delivered quantity of this detail and zero
                        // offered and needed quantities.
                        myQuotasHeader.LivredQuantity = Convert.ToInt32(TxtQte.Text);
                        myQuotasHeader.OfferedQuantity = 0;
                        myQuotasHeader.NeededQuantity = 0;

                        myQuotasHeader.CreatedBy = Page.User.Identity.Name;
                        myQuotasHeader.ModifiedBy = Page.User.Identity.Name;
                        myQuotasHeader.CreatedDate = DateTime.Now;
                        myQuotasHeader.ModifiedDate = DateTime.Now;
                        myQuotasHeader.LastUpdate = DateTime.Now;

                        BLL.ProjectManager.QuotasHeaderInsert("Insert", myQuotasHeader);
                    }
                    else
                    {
                        myQuotasHeader.ProjectCode = ProjectCode;
                        myQuotasHeader.InterveningKey = DrpDoctor.SelectedValue;
                        // Adds to the stored total: a header at 10 with a new delivery of 5 is
                        // saved as 15.
                        myQuotasHeader.LivredQuantity += Convert.ToInt32(TxtQte.Text);

                        myQuotasHeader.CreatedBy = Page.User.Identity.Name;
                        myQuotasHeader.ModifiedBy = Page.User.Identity.Name;
                        myQuotasHeader.CreatedDate = DateTime.Now;
                        myQuotasHeader.ModifiedDate = DateTime.Now;
                        myQuotasHeader.LastUpdate = DateTime.Now;

                        BLL.ProjectManager.QuotasHeaderUpdate("Update", myQuotasHeader);

                    }

                    // Clearing the quantity lets the next entry start empty.
                    TxtQte.Text = "";

                    //Après enregistrement on rafrichie la page parent
                    Anthem.Manager.AddScriptForClientSideEval(string.Format("window.opener.location=window.opener.location;"));
                }
            }
            SetItemsColors();
        }

        protected void ImgBtnCancel_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Closes the popup window without saving.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("window.close();"));
        }

        protected void DrpDoctor_SelectedIndexChanged(object sender, EventArgs e)
        {
            //si je veux ajouter un itervening à la liste, je le selectionne de la liste, il va s'ajouter et utilisera la même structure.
            switch (DrpDoctor.SelectedValue)
            {
                case "NEW":
                    FillLstDoctor();
                    PnlNew.Visible = false;
                    PnlSelectIntervenning.Visible = true;
                    break;

                default:
                    FillDrpWorkPlace();
                    PnlNew.Visible = true;
                    PnlSelectIntervenning.Visible = false;
                    break;
            }
            PnlNew.UpdateAfterCallBack = true;
        }

        protected void DrpStruct_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillLivredIn();
            PnlNew.UpdateAfterCallBack = true;
        }

        private void FillLivredIn()
        {
            Addresses myAddresses = new Addresses();

            string adrType = "INTERVENING";

            // Workplace codes beginning with "S" are looked up as medical-structure addresses, all
            // others as intervening addresses.
            if (DrpStruct.SelectedValue.StartsWith("S"))
            {
                adrType = "MEDICALSTRUCT";
            }


            // With no workplace selected, SelectedValue is "" and the lookup runs with an empty
            // code.
            myAddresses = BLL.CommunManager.AddressesGet("AdressComplete", DrpStruct.SelectedValue, adrType, "", Profile.Culture);

            if (!string.IsNullOrEmpty(myAddresses.AdrCode))
            {
                // Parts are joined with single spaces in the order address, country, city, postal
                // code; no address found clears the text.
                TxtLivredIn.Text = myAddresses.Address + " " + myAddresses.Country + " " + myAddresses.City + " " + myAddresses.PostalCode;

            }
            else
            {
                TxtLivredIn.Text = "";
            }
            PnlNew.UpdateAfterCallBack = true;
        }

        #region Select Intervenning functions


        private void FillLstDoctor()
        {
            LstIntervenning.Items.Clear();
            DataSet myDataSet = new DataSet();

            // Candidates come from the "DoctorHaveAdr" list and are filtered by name and first
            // name substrings.
            myDataSet = BLL.CommunManager.InterveningList("DoctorHaveAdr", "", "", "");

            if (myDataSet.Tables.Count == 0)
            {
                return;
            }

            DataView myDataView = new DataView(myDataSet.Tables[0]);
            // Example: name "O'N" and empty first name give Name LIKE '%O''N%' and FirstName LIKE
            // '%%'.
            myDataView.RowFilter = " Name LIKE '%" + EscapeLikeValue(TxtName.Text) + "%' and  FirstName LIKE '%" + EscapeLikeValue(TxtFirstName.Text) + "%'";

            foreach (DataRow myRow in myDataView.ToTable().Rows)
            {
                // Doctors already in DrpDoctor are left out, so only doctors not yet on the
                // project list are offered.
                if (DrpDoctor.Items.FindByValue(myRow["InterveningKey"].ToString()) == null)
                {
                    LstIntervenning.Items.Add(new ListItem(myRow["Name"].ToString() + " " + myRow["FirstName"].ToString(), myRow["InterveningKey"].ToString()));
                }
            }

            Commun.SortLst(LstIntervenning, true);
            LstIntervenning.AutoUpdateAfterCallBack = true;

        }

        /// <summary>
        /// Registers the selected doctor as a role "2" project actor, gives it all the project's
        /// structures, then refreshes the doctor and workplace lists and returns to the entry
        /// panel. Nothing happens when no doctor is selected.
        /// </summary>
        protected void ImgBtnSaveIntervenning_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            if (string.IsNullOrEmpty(LstIntervenning.SelectedValue))
            {
                return;
            }

            List<ProjectActor> myListActor = new List<ProjectActor>();
            ProjectActor myActor = new ProjectActor();

            // On ajoute l'intervenan en tant que projectActor car l'enregistrement d'un QCM impose un docteur proprietaire
            myActor.ProjectCode = ProjectCode;
            myActor.Actor = LstIntervenning.SelectedValue;
            myActor.Role = "2";
            myActor.CreatedDate = DateTime.Now;
            myActor.CreatedBy = Page.User.Identity.Name;
            myActor.ModifiedDate = DateTime.Now;
            myActor.ModifiedBy = Page.User.Identity.Name;
            myActor.LastUpdate = DateTime.Now;

            // Deleting before inserting means running this twice for one doctor does not leave two
            // actor rows.
            BLL.ProjectManager.ProjectActorDelete("Doctor", myActor);
            BLL.ProjectManager.ProjectActorInsert("Insert", myActor);

            // Comme l'intervenin est nouveau, il n'a pas de structure, alors on lui affecte toutes les structures du projet
            BLL.ProjectManager.ProjectActorInsert("AllStructForDoctor", myActor);

            // The doctor list is rebuilt so the newly registered actor appears before it is
            // selected below.
            FillDrpActor(DrpDoctor, "2");

            DrpDoctor.SelectedValue = LstIntervenning.SelectedValue;
            FillDrpWorkPlace();

            PnlNew.Visible = true;
            PnlSelectIntervenning.Visible = false;

            SetItemsColors();
        }

        protected void ImgBtnCancelIntervenning_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Returns from the search panel to the first doctor; FillDrpActor always leaves at
            // least one item, so Items[0] exists.
            DrpDoctor.SelectedValue = DrpDoctor.Items[0].Value;
            PnlNew.Visible = true;
            PnlSelectIntervenning.Visible = false;

            SetItemsColors();
        }

        protected void ImgBtnFilter1_Click(object sender, System.Web.UI.ImageClickEventArgs e)
        {
            // Reruns the search with the current name and first-name filters.
            FillLstDoctor();
        }

        #endregion
        #endregion

        /// <summary>
        /// Colours DrpDoctor items only when it contains a "NEW" item.
        /// </summary>
        private void SetItemsColors()
        {
            if (DrpDoctor.Items.FindByValue("NEW") != null)
            {
                Commun.SetItemColor(DrpDoctor, Profile.Theme);
            }
        }
        private void FillDrpFunction()
        {
            // Fills the functions from the "FUNCTION" referential and sorts them.
            Commun.FillDrpReferenciel("FUNCTION", DrpFunction);
            Commun.SortDrp(DrpFunction, true);
            DrpFunction.UpdateAfterCallBack = true;
        }

        protected void DrpFunction_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A function change only refreshes the deliverer list; doctors and workplaces stay
            // unchanged.
            FillDrpIntervenning();
        }
    }
}
