/*
 * Edits one patient record in a web form whose state lives in session between requests. Navigation
 * buttons move through a filtered DataSet one row at a time and copy that row into the form. New
 * clears the form for a create, and Save writes either a new row or the row at the stored index
 * back through a SqlDataAdapter. A session mode value (create, modify or navigate) picks the save
 * path and the panel layout, so it must be set before any handler reads it. Session also carries
 * PatientDataset for saves, NaveDataset and FilteredDataset for navigation, and the current row
 * and page indexes.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using CRV_BL;
using MOD_Classes;
using UtilityToolKit;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_PatientEdit : System.Web.UI.UserControl
    {
        /// <summary>
        /// Holds the signed-in user. It starts as a fresh instance and is replaced in Page_Load by
        /// the session's CurrentUser, because a user control's fields are rebuilt on each request.
        /// </summary>
        sysCurrentUser myUserCred = new sysCurrentUser();


        /// <summary>
        /// Runs on every request, postbacks included. It purges session through the shared tools,
        /// attaches the trace log to PnlDetail, shows the log in LblDetail, then reloads the user.
        /// A missing CurrentUser entry leaves the field null, since casting a null object to a
        /// class type does not throw.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            Global_Tools.PurgeSession();
            Global_Tools.AddTraceLogCountainr(PnlDetail);
            LblDetail.Text = Global_Tools.GetTraceLogAsString();
            Global_Tools.InitializeLogLabel(LblDetail);
            myUserCred = (sysCurrentUser)Session["CurrentUser"];


        }

        /// <summary>
        /// Lays out the panels from the session mode. Modify disables the patient panel's editable
        /// controls, sets the edit panel to 116 px and hides the menu. Create and navigate enable
        /// those controls, set 376 px and hide PnlPatient. The mode entry must exist, because
        /// unboxing a null session value throws NullReferenceException.
        /// </summary>
        protected void Refresh_Status()
        {

            if ((PatientModeEnum)Session["PatientMode"] == PatientModeEnum.modify)
            {
                EnableControl(PnlPatient.Controls, false);
                PnlEditPatient.Height = new Unit(116, UnitType.Pixel);
                PnlMenu.Visible = false;

            }
            else
            {
                EnableControl(PnlPatient.Controls, true);
                PnlEditPatient.Height = new Unit(376, UnitType.Pixel);
                PnlPatient.Visible = false;

            }

        }

        /// <summary>
        /// Resets part of the form: the names, the confidential info, the birth date
        /// (DateTime.MinValue, not chosen), the first situation item, the three flag boxes, no stop
        /// label and an empty break label. Sex, the other dates and the security and active boxes
        /// are cleared by RefreshControl, which ImgBtnNew calls right after this.
        /// </summary>
        protected void Clean_Control()
        {
            clsPatient clsNewPatient = new clsPatient();

            TxtName.Text = "";
            TxtFirstName.Text = "";
            TxtConfidentInfo.Text = "";
            DTPBirthDate.SelectedDate = DateTime.MinValue;
            DrpSitiation.SelectedIndex = 0;


            chkBrakFlag.Checked = false;
            chkStopFlag.Checked = false;
            ChkSign.Checked = false;
            DrpStopLabel.SelectedIndex = -1;
            this.TxtBreakLabel.Text = "";
            clsNewPatient = null;


            
        }

        protected void Page_Init(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Turns a cell into a date, or DateTime.MinValue when its text is not a date. DBNull gives
        /// an empty string, so a null column yields MinValue. The value itself must not be null,
        /// since ToString is called on it, and parsing follows the current culture.
        /// </summary>
        private static DateTime ParseDateOrMin(object value)
        {
            DateTime parsed;
            return DateTime.TryParse(value.ToString(), out parsed) ? parsed : DateTime.MinValue;
        }

        #region properties

        /// <summary>
        /// Lets the host read or replace the user. Page_Load overwrites it from session, so a value
        /// set before this control's Page_Load runs is lost.
        /// </summary>
        public sysCurrentUser CurrentUser
        {
            get { return myUserCred; }
            set { myUserCred = value; }
        }

        #endregion

        #region buttons events


        #region Nav Btns

        /// <summary>
        /// Jumps to the first row. Each navigation handler first makes FilteredDataset the same
        /// DataSet as NaveDataset, so clamping and reading both use NaveDataset's rows. Each one
        /// also casts the grandparent to PatientList, which throws InvalidCastException if the
        /// control sits anywhere else.
        /// </summary>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["FilteredDataset"] = Session["NaveDataset"];

            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

            NavigatePatient(0);
        }
        /// <summary>
        /// Steps back one row from the stored page index; from index 0 the result -1 is clamped to
        /// 0. PageIndex must already be in session (from PageInit or an earlier navigation),
        /// because unboxing null throws.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            Session["FilteredDataset"] = Session["NaveDataset"];

            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;
            
            NavigatePatient((int)Session["PageIndex"] - 1);
        }
        /// <summary>
        /// Moves back ten rows; from index 4, the result 4 - 10 = -6 is clamped to the first row.
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            Session["FilteredDataset"] = Session["NaveDataset"];
            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

            NavigatePatient((int)Session["PageIndex"] - 10);
        }
        /// <summary>
        /// Moves forward ten rows; with 25 rows at index 20, the target 30 is clamped to 24, the
        /// last row.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            Session["FilteredDataset"] = Session["NaveDataset"];
            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

            NavigatePatient((int)Session["PageIndex"] + 10);
        }
        /// <summary>
        /// Steps forward one row; on the last row the index is clamped back to that row.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            Session["FilteredDataset"] = Session["NaveDataset"];
            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

            NavigatePatient((int)Session["PageIndex"] + 1);

        }
        /// <summary>
        /// Goes to the last row, taking the count from NaveDataset, which is also the filtered set
        /// after the line above. An empty set gives -1, which NavigatePatient raises to 0.
        /// </summary>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            Session["FilteredDataset"] = Session["NaveDataset"];
            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;
            NavigatePatient(((DataSet)Session["NaveDataset"]).Tables[0].Rows.Count - 1);
        }

        #endregion

        #region CRUD Events
 
        /// <summary>
        /// Switches the form into create mode, and the order matters. Clean_Control and
        /// RefreshControl clear the fields, and RefreshControl only acts once the mode is create.
        /// Refresh_Status then enables the controls and sets the 376 px layout. Save stays enabled,
        /// and the parent's edit, delete and search buttons stay off until Save or Cancel turns
        /// them back on.
        /// </summary>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
            Global_Tools.PurgeSession();
            Clean_Control();
            this.PnlStop.Visible = false;
            this.PnlBreak.Visible = false;
            Session["PatientMode"] = PatientModeEnum.create;
            RefreshControl();
            Refresh_Status();
            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

            this.ImgBtnNew.Enabled = true;
            this.ImgBtnSave.Enabled = true;
            PageParent.PnlImgbtn_mn_Edit.Enabled = false;
            PageParent.PnlImgbtn_mn_Delete.Enabled = false;
            PageParent.PnlImgbtn_mn_Search.Enabled = false;

            EnableControl(PnlPatient.Controls, true);

            Global_Tools.ShowMessage("Please fill in the data.", "Confirmation", LblDetail);
        }

        /// <summary>
        /// Writes the form to the database. Required fields are checked first whatever the mode,
        /// then the session mode picks the create block or the modify block. After the create
        /// block, PageSelect leaves the mode as create or navigate, never modify, so the second
        /// block runs only when the mode was already modify on arrival.
        /// </summary>
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            DataSet myDataset;

            // Rejects the save if a name box or a required date picker's text is empty, a dropdown
            // has no items, or no situation value is selected. Nothing is written and the mode is
            // kept.
            if (TxtName.Text == "" || TxtFirstName.Text == "" || DrpSexe.Items.Count == 0 || DrpSitiation.Items.Count == 0 || this.DTPBirthDate.Text=="" || this.DTPDeseaseDate.Text=="" || this.DTPInscriptionDate.Text=="" || this.DTPBeginTreatementDate.Text=="" || DrpSitiation.SelectedValue == "")
            {
                Global_Tools.ShowMessage("Please Verify the field marked with *, they can't be empty.", "Error", LblDetail);
                return;
            }

            // With no mode in session both blocks are skipped, so the save ends after validation.
            if ((Session["PatientMode"] != null) && ((PatientModeEnum)Session["PatientMode"] == PatientModeEnum.create))
            {


                try
                {
                    // A break needs a return date, and DateTime.MinValue means none was chosen.
                    // The save stops here, before any row is built.
                    if (this.chkBrakFlag.Checked == true)
                    {
                        if (this.DTPReturnDate.SelectedDate == DateTime.MinValue)
                        {
                            Global_Tools.ShowMessage("Please fill return date for break period.", "Error", LblDetail);
                            return;
                        }
                    }

                    maPatient clsNewPatient = new maPatient();

                    myDataset = ((DataSet)Session["PatientDataset"]);
                    // The row returned by as_HashTable replaces this new row, and the returned row
                    // is the one added to the table.
                    DataRow myDataRow = myDataset.Tables[0].NewRow();

                    myDataRow = clsNewPatient.as_HashTable(TxtName, TxtFirstName, DTPBirthDate, TxtConfidentInfo, DTPDeseaseDate,
                                    DTPDeseaseDate, DTPHospitalizationDate, DTPEnterDate, DTPBeginTreatementDate,
                                    DrpSitiation, DrpSexe, DTPStopDate, DTPReturnDate, DrpStopLabel, TxtBreakLabel, chkBrakFlag, chkStopFlag, ChkSign, ChkSecurity, ChkActive);

                    // Rows.Add appends, so the added row sits at index Count - 1, which the next
                    // lines rely on; with 3 rows already present, it lands at index 3.
                    myDataset.Tables[0].Rows.Add(myDataRow);

                    myDataRow = null;

                    myDataRow = myDataset.Tables[0].Rows[myDataset.Tables[0].Rows.Count - 1];

                    // The name columns are taken from the first-name and last-name boxes.
                    List<string> firstAndLastName = Global_Tools.SplitName(TxtFirstName.Text, ' ', 2);
                    myDataset.Tables[0].Rows[myDataset.Tables[0].Rows.Count - 1]["First_Name"] = TxtFirstName.Text;
                    myDataset.Tables[0].Rows[myDataset.Tables[0].Rows.Count - 1]["Last_Name"] = TxtName.Text;

                    SqlDataAdapter tableAdapter = Global_Tools.CreateSqlDataAdapterForPatient();

                    // Turns off unique and foreign-key checking for every table in the DataSet
                    // from here on; this method does not turn it back on.
                    myDataset.EnforceConstraints = false;

                    Global_Tools.PurgeDataSetChanges(myDataset, "insert");


                    // SqlClient binds parameters by name, and Update takes each value from the
                    // row's column named as the parameter's source column. The names and types must
                    // match the insert command built by CreateSqlDataAdapterForPatient. Names are
                    // limited to 200 characters and labels and confidential info to 255.
                    tableAdapter.InsertCommand.Parameters.Add("@PK_Patient", SqlDbType.Int, 0, "PK_Patient");
                    tableAdapter.InsertCommand.Parameters.Add("@First_Name", SqlDbType.NVarChar, 200, "First_Name");
                    tableAdapter.InsertCommand.Parameters.Add("@Last_Name", SqlDbType.NVarChar, 200, "Last_Name");
                    tableAdapter.InsertCommand.Parameters.Add("@BirthDate", SqlDbType.DateTime, 0, "BirthDate");
                    tableAdapter.InsertCommand.Parameters.Add("@ConfidentInfo", SqlDbType.NVarChar, 255, "ConfidentInfo");
                    tableAdapter.InsertCommand.Parameters.Add("@DeseaseDate", SqlDbType.DateTime, 0, "DeseaseDate");
                    tableAdapter.InsertCommand.Parameters.Add("@HospitalizationDate", SqlDbType.DateTime, 0, "HospitalizationDate");
                    tableAdapter.InsertCommand.Parameters.Add("@EnterDate", SqlDbType.DateTime, 0, "EnterDate");
                    tableAdapter.InsertCommand.Parameters.Add("@BeginTreatementDate", SqlDbType.DateTime, 0, "BeginTreatementDate");
                    tableAdapter.InsertCommand.Parameters.Add("@SituationTypeID", SqlDbType.Int, 0, "SituationTypeID");
                    tableAdapter.InsertCommand.Parameters.Add("@Sign", SqlDbType.Bit, 0, "Sign");
                    tableAdapter.InsertCommand.Parameters.Add("@SexType", SqlDbType.Int, 0, "SexType");
                    tableAdapter.InsertCommand.Parameters.Add("@Security", SqlDbType.Int, 0, "Security");
                    tableAdapter.InsertCommand.Parameters.Add("@Active", SqlDbType.Bit, 0, "Active");
                    tableAdapter.InsertCommand.Parameters.Add("@Stop_Flag", SqlDbType.Bit, 0, "Stop_Flag");
                    tableAdapter.InsertCommand.Parameters.Add("@Stop_Label", SqlDbType.NVarChar, 255, "Stop_Label");
                    tableAdapter.InsertCommand.Parameters.Add("@Stop_Date", SqlDbType.DateTime, 0, "Stop_Date");
                    tableAdapter.InsertCommand.Parameters.Add("@Break_Flag", SqlDbType.Bit, 0, "Break_Flag");
                    tableAdapter.InsertCommand.Parameters.Add("@Break_Label", SqlDbType.NVarChar, 255, "Break_Label");
                    tableAdapter.InsertCommand.Parameters.Add("@Break_BeginDate", SqlDbType.DateTime, 0, "Break_BeginDate");
                    tableAdapter.InsertCommand.Parameters.Add("@Break_EndDate", SqlDbType.DateTime, 0, "Break_EndDate");
                    tableAdapter.InsertCommand.Parameters.Add("@LastUpdateDate", SqlDbType.DateTime, 0, "LastUpdateDate");
                    tableAdapter.InsertCommand.Parameters.Add("@LastUpdateUser", SqlDbType.Int, 0, "LastUpdateUser");


                    // DataAdapter.Update sends each Added row through the insert command, and
                    // Modified or Deleted rows through their commands if those exist. It then
                    // accepts the changes on rows that succeed. A database error throws into the
                    // catch below, before any panel or button in this block has changed.
                    tableAdapter.Update(myDataset.Tables[0]);
                    PnlPatient.Visible = true;
                    PnlMenu.Visible = true;
                    // The mode is still create here, so Refresh_Status takes its non-modify
                    // branch.
                    Refresh_Status();
                    chkBrakFlag.Checked = false;
                    chkStopFlag.Checked = false;
                    // PageSelect reloads from FilteredDataset. With rows, it sets navigate mode
                    // and refills the form through FillField; with none, it shows a no-result
                    // message and the mode stays create.
                    PageSelect();
                    PnlEditPatient.Height = new Unit(376, UnitType.Pixel);
                    // FillField finds the saved patient in PatientDataset by the name boxes, which
                    // still hold the entered names.
                    FillField();
                    SavePage(PnlDetail.Controls);


                    Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

                    // Sets the buttons back to their non-create state: New and Save off, and the
                    // parent's edit, delete and search on.
                    this.ImgBtnNew.Enabled = false;
                    this.ImgBtnSave.Enabled = false;
                    PageParent.PnlImgbtn_mn_Edit.Enabled = true;
                    PageParent.PnlImgbtn_mn_Delete.Enabled = true;
                    PageParent.PnlImgbtn_mn_Search.Enabled = true;

                    // Runs after the adapter update with the same DataSet; its return value
                    // replaces only the local reference.
                    myDataset = PatientDbManager.WriteOnDatabase(myDataset);

                }
                catch (Exception ex)
                {
                    // Appends the exception's message, source and stack trace to the text shown in
                    // LblDetail.
                    Global_Tools.ShowMessage("Creation failed, please retry, if the problem still occured please check the following details :"
                    + ex.Message + "\n" + ex.Source + "\n" + ex.StackTrace + "\n", "error", LblDetail);
                }
            }
            // Modify path: updates the DataSet row at the index NavigatePatient stored in NumRow.
            if ((Session["PatientMode"] != null) && ((PatientModeEnum)Session["PatientMode"] == PatientModeEnum.modify))
            {
                try
                {
                    if (this.chkBrakFlag.Checked == true)
                    {
                        if (this.DTPReturnDate.SelectedDate == DateTime.MinValue)
                        {
                            Global_Tools.ShowMessage("Please fill return date for break period.", "Error", LblDetail);
                            return;
                        }
                    }

                    maPatient clsNewPatient = new maPatient();
                    LblDetail.Text = "";
                    myDataset = ((DataSet)Session["PatientDataset"]);
                    // NumRow is the row index last set by NavigatePatient. If it is missing,
                    // unboxing null throws and the catch reports a failed modification.
                    int numRow = (int)(Session["NumRow"]);

                    clsNewPatient.modify_Row(numRow, TxtName, TxtFirstName, DTPBirthDate, TxtConfidentInfo, DTPDeseaseDate,
                                    DTPDeseaseDate, DTPHospitalizationDate, DTPEnterDate, DTPBeginTreatementDate,
                                    DrpSitiation, DrpSexe, DTPStopDate, DTPReturnDate, DrpStopLabel, TxtBreakLabel, chkBrakFlag, chkStopFlag, ChkSign, ChkSecurity, ChkActive);

                    // As in create, the name columns are taken from the first-name and last-name boxes.
                    List<string> firstAndLastName = Global_Tools.SplitName(TxtFirstName.Text, ' ', 2);
                    myDataset.Tables[0].Rows[numRow]["First_Name"] = TxtFirstName.Text;
                    myDataset.Tables[0].Rows[numRow]["Last_Name"] = TxtName.Text;

                    SqlDataAdapter tableAdapter = Global_Tools.CreateSqlDataAdapterForPatient();

                    Global_Tools.PurgeDataSetChanges(myDataset, "update");
                    
                    // Parameters bound by name, each to its source column as in create; they must
                    // follow the update command's names, with the same sizes as the insert list.
                    tableAdapter.UpdateCommand.Parameters.Add("@PK_Patient", SqlDbType.Int, 0, "PK_Patient");
                    tableAdapter.UpdateCommand.Parameters.Add("@First_Name", SqlDbType.NVarChar, 200, "First_Name");
                    tableAdapter.UpdateCommand.Parameters.Add("@Last_Name", SqlDbType.NVarChar, 200, "Last_Name");
                    tableAdapter.UpdateCommand.Parameters.Add("@BirthDate", SqlDbType.DateTime, 0, "BirthDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@ConfidentInfo", SqlDbType.NVarChar, 255, "ConfidentInfo");
                    tableAdapter.UpdateCommand.Parameters.Add("@DeseaseDate", SqlDbType.DateTime, 0, "DeseaseDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@HospitalizationDate", SqlDbType.DateTime, 0, "HospitalizationDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@EnterDate", SqlDbType.DateTime, 0, "EnterDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@BeginTreatementDate", SqlDbType.DateTime, 0, "BeginTreatementDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@SituationTypeID", SqlDbType.Int, 0, "SituationTypeID");
                    tableAdapter.UpdateCommand.Parameters.Add("@Sign", SqlDbType.Bit, 0, "Sign");
                    tableAdapter.UpdateCommand.Parameters.Add("@SexType", SqlDbType.Int, 0, "SexType");
                    tableAdapter.UpdateCommand.Parameters.Add("@Security", SqlDbType.Int, 0, "Security");
                    tableAdapter.UpdateCommand.Parameters.Add("@Active", SqlDbType.Bit, 0, "Active");
                    tableAdapter.UpdateCommand.Parameters.Add("@Stop_Flag", SqlDbType.Bit, 0, "Stop_Flag");
                    tableAdapter.UpdateCommand.Parameters.Add("@Stop_Label", SqlDbType.NVarChar, 255, "Stop_Label");
                    tableAdapter.UpdateCommand.Parameters.Add("@Stop_Date", SqlDbType.DateTime, 0, "Stop_Date");
                    tableAdapter.UpdateCommand.Parameters.Add("@Break_Flag", SqlDbType.Bit, 0, "Break_Flag");
                    tableAdapter.UpdateCommand.Parameters.Add("@Break_Label", SqlDbType.NVarChar, 255, "Break_Label");
                    tableAdapter.UpdateCommand.Parameters.Add("@Break_BeginDate", SqlDbType.DateTime, 0, "Break_BeginDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@Break_EndDate", SqlDbType.DateTime, 0, "Break_EndDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@LastUpdateDate", SqlDbType.DateTime, 0, "LastUpdateDate");
                    tableAdapter.UpdateCommand.Parameters.Add("@LastUpdateUser", SqlDbType.Int, 0, "LastUpdateUser");

                    // Only rows in the Modified state go through the update command, so
                    // modify_Row's changes must leave the row in that state to reach the database.
                    tableAdapter.Update(myDataset.Tables[0]);
                    // Navigate is set before Refresh_Status, so the layout takes the non-modify
                    // branch and the controls are enabled.
                    Session["PatientMode"] = PatientModeEnum.navigate;


                    PnlPatient.Visible = true;
                    PnlMenu.Visible = true;
                    Refresh_Status();
                    
                    SavePage(PnlDetail.Controls);


                    Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;

                    this.ImgBtnNew.Enabled = false;
                    this.ImgBtnSave.Enabled = false;
                    PageParent.PnlImgbtn_mn_Edit.Enabled = true;
                    PageParent.PnlImgbtn_mn_Delete.Enabled = true;
                    PageParent.PnlImgbtn_mn_Search.Enabled = true;

                    myDataset = PatientDbManager.WriteOnDatabase(myDataset);

                }
                catch (Exception ex)
                {
                    Global_Tools.ShowMessage("Modification failed, please retry, if the problem still occured please check the following details :"
                    + ex.Message + "\n" + ex.Source + "\n" + ex.StackTrace + "\n", "error", LblDetail);
                }

            }

        }

        protected void ImgBtnDelete_Click(object sender, ImageClickEventArgs e)
        {
        }

        /// <summary>
        /// Abandons the current create or modify. It returns to navigate mode, sets the buttons as
        /// after a save, refills the form from PatientDataset by the names in the boxes, and resets
        /// the filtered set to the full navigation set. The grandparent cast sits outside the try,
        /// so an InvalidCastException there is not caught here.
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Modules.Projects.Controls.PatientList PageParent = (Modules.Projects.Controls.PatientList)this.Parent.Parent;
            try
            {
                
                Session["PatientMode"] = PatientModeEnum.navigate;
                Refresh_Status();

                this.ImgBtnNew.Enabled = false;
                this.ImgBtnSave.Enabled = false;
                PageParent.PnlImgbtn_mn_Edit.Enabled = true;
                PageParent.PnlImgbtn_mn_Delete.Enabled = true;
                PageParent.PnlImgbtn_mn_Search.Enabled = true;

                DataSet myDataset;
                myDataset = (DataSet)Session["PatientDataset"];
                // FillField matches on the current name box texts. If the names were edited and
                // match no row, the other fields keep their edited values.
                FillField();
                DataSet firstDataset = (DataSet)(Session["NaveDataset"]);
                Session["FilteredDataset"] = firstDataset;

            }
            catch (System.Exception ex)
            {
                Global_Tools.ShowMessage("Cancelled" + ex.Message, "erreur", LblDetail);
            }
        }

        #endregion

        /// <summary>
        /// Shows the return date picker and its label only while the break box is checked; Save
        /// requires that date whenever the box is checked.
        /// </summary>
        protected void chkBrakFlag_CheckedChanged(object sender, EventArgs e)
        {

            if (chkBrakFlag.Checked == true)
            {
                this.DTPReturnDate.Visible = true;
                this.LblReturnDate.Visible = true;
            }
            else
            {
                this.DTPReturnDate.Visible = false;
                this.LblReturnDate.Visible = false;
            }
        }

        /// <summary>
        /// Shows the stop date picker and its label only while the stop box is checked.
        /// </summary>
        protected void chkStopFlag_CheckedChanged(object sender, EventArgs e)
        {
            if (chkStopFlag.Checked == true)
            {
                this.DTPStopDate.Visible = true;
                this.LblStopDate.Visible = true;
            }
            else
            {
                this.DTPStopDate.Visible = false;
                this.LblStopDate.Visible = false;
            }
        }
        #endregion


        #region code associé aux events
        /// <summary>
        /// Sets the page index to 0. It must run before the relative navigation handlers, which
        /// unbox PageIndex from session.
        /// </summary>
        protected void PageInit()
        {
            try
            {
                Session["PageIndex"] = 0;
            }
            catch (Exception e)
            {
                Global_Tools.ShowMessage("Erreur Initialisation Form " + e.Message, "erreur", LblDetail);
            }
        }
        /// <summary>
        /// Hides the stop and break panels on every refill, then shows the patient whose names
        /// are in the name boxes. Any exception from the lookup or the fill is swallowed without
        /// any message, leaving the fields not yet filled as they were.
        /// </summary>
        protected void FillField()
        {

            maPatient clsNewPatient = new maPatient();
            // This local hides the field of the same name, so the field is not changed here.
            sysCurrentUser myUserCred = new sysCurrentUser();
            myUserCred = (sysCurrentUser)Session["CurrentUser"];

            this.PnlStop.Visible = false;
            this.PnlBreak.Visible = false;


            try
            {
                // Fill_From_DataSet finds the name boxes through this object's pnlCriteria with
                // FindControl. If a box is not found, reading its Text throws and the catch below
                // ends the fill.
                PageParameters myPr = new PageParameters(PnlPatient, DTPBirthDate);
                maPatient myCurrentPatient = new maPatient();

                Fill_From_DataSet((DataSet)(Session["PatientDataset"]), myPr, myCurrentPatient);

                // The patient found is shown in the form (a missing date as not chosen,
                // DateTime.MinValue); with no match the form is left as it was.
                if (!string.IsNullOrEmpty(myCurrentPatient.Last_Name))
                {
                    DTPBirthDate.SelectedDate = myCurrentPatient.BirthDate ?? DateTime.MinValue;
                    TxtConfidentInfo.Text = myCurrentPatient.ConfidentInfo;
                    DTPDeseaseDate.SelectedDate = myCurrentPatient.DeseaseDate ?? DateTime.MinValue;
                    DTPHospitalizationDate.SelectedDate = myCurrentPatient.HospitalizationDate ?? DateTime.MinValue;
                    DTPEnterDate.SelectedDate = myCurrentPatient.EnterDate ?? DateTime.MinValue;
                    DTPBeginTreatementDate.SelectedDate = myCurrentPatient.BeginTreatementDate ?? DateTime.MinValue;
                    // SelectedValue must match an item's value when the list already has items, or
                    // the setter throws. The catch swallows that, and the fields after this line
                    // keep their old values.
                    DrpSitiation.SelectedValue = myCurrentPatient.SituationTypeID.ToString();
                    DrpSexe.SelectedValue = myCurrentPatient.SexType.ToString();
                    // The flags are nullable, so null and false both leave the box unchecked.
                    ChkSign.Checked = myCurrentPatient.Sign == true;
                    // Security is stored as an integer, and any non-zero value checks the box.
                    ChkSecurity.Checked = myCurrentPatient.Security != 0;
                    ChkActive.Checked = myCurrentPatient.Active == true;
                    chkStopFlag.Checked = myCurrentPatient.Stop_Flag == true;
                    DTPStopDate.SelectedDate = myCurrentPatient.Stop_Date ?? DateTime.MinValue;
                    this.DrpStopLabel.Text = myCurrentPatient.StopLabel;
                    chkBrakFlag.Checked = myCurrentPatient.Break_Flag == true;
                    this.TxtBreakLabel.Text = myCurrentPatient.Break_Label;
                    DTPBreakDate.SelectedDate = myCurrentPatient.Break_BeginDate ?? DateTime.MinValue;
                    DTPReturnDate.SelectedDate = myCurrentPatient.Break_EndDate ?? DateTime.MinValue;
                }

                myPr = null;

            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Walks the control tree depth first, handling children before the control itself, and
        /// sets Enabled on dropdowns, checkboxes, Anthem lists, checkboxes and text boxes, and date
        /// pickers. The first matching branch wins, so a type that derives from an earlier-tested
        /// type is handled there; ASP.NET's RadioButton derives from CheckBox, so radio buttons
        /// switch too. An exception stops the walk, leaving unvisited controls as they were, and is
        /// shown in LblDetail.
        /// </summary>
        protected void EnableControl(ControlCollection control, bool bolEnable)
        {
            try
            {
                foreach (Control ctl in control)
                {
                    EnableControl(ctl.Controls, bolEnable);
                    if (ctl is TextBox)
                    {
                    }
                    else if (ctl is DropDownList)
                    {
                        ((DropDownList)ctl).Enabled = bolEnable;
                    }
                    else if (ctl is CheckBox)
                    {
                        ((CheckBox)ctl).Enabled = bolEnable;
                    }
                    else if (ctl is Anthem.DropDownList)
                    {
                        ((Anthem.DropDownList)ctl).Enabled = bolEnable;
                    }
                    else if (ctl is Anthem.CheckBox)
                    {
                        ((Anthem.CheckBox)ctl).Enabled = bolEnable;
                    }
                    else if (ctl is Anthem.TextBox)
                    {
                        ((Anthem.TextBox)ctl).Enabled = bolEnable;
                    }
                    else if (ctl is Privetec.Web.Controls.DatePicker)
                    {
                        ((Privetec.Web.Controls.DatePicker)ctl).Enabled = bolEnable;
                    }
                }
            }
            catch (Exception e)
            {
                Global_Tools.ShowMessage("Erreur" + e.Message, "erreur", LblDetail);
            }
        }

        /// <summary>
        /// Needs FilteredDataset in session with at least one table. A missing entry throws
        /// NullReferenceException, which this method does not catch.
        /// </summary>
        protected void PageSelect()
        {
            DataSet myDataset;
            myDataset = (DataSet)(Session["FilteredDataset"]);

            if (myDataset.Tables[0].Rows.Count != 0)
            {
                Session["PatientMode"] = PatientModeEnum.navigate;
                    FillField();
            }
            else
            {
                Global_Tools.ShowMessage("No result, please change your search filters and relaunch a query.", "log", LblDetail);
            }
        }

        /// <summary>
        /// Shows the row at the given index of FilteredDataset and records it as the current row.
        /// The index is clamped to 0..Count-1: with 5 rows, 7 becomes 4 and -2 becomes 0. With no
        /// rows, the upper clamp gives -1, the lower clamp gives 0, and reading Rows[0] below
        /// throws.
        /// </summary>
        protected void NavigatePatient(int _intPageIndex)
        {
            DataSet myDataset;
            DataSet myNavDataset;
            maPatient clsNewPatient = new maPatient();

            Global_Tools.PurgeSession();

            int myPageIndex = _intPageIndex;
            int myRowCount = ((DataSet)(Session["FilteredDataset"])).Tables[0].Rows.Count;
            if (myPageIndex > myRowCount - 1)
            {
                myPageIndex = myRowCount - 1;
            }
            if (myPageIndex < 0)
            {
                myPageIndex = 0;
            }
            // One row per page, so the page index is also the row index.
            int myPageSize = 1;

            Session["PageIndex"] = myPageIndex;
            Session["PageSize"] = myPageSize;

            myDataset = (DataSet)(Session["FilteredDataset"]);

            myNavDataset = myDataset;

            // Cleared before the fill, so anything the fill does not set stays blank;
            // SelectedIndex -1 clears the dropdown selection.
            TxtName.Text = "";
            TxtFirstName.Text = "";
            DrpSexe.SelectedIndex = -1;
            DrpSitiation.SelectedIndex = -1;

            clsNewPatient.Fill_From_DataSet(myNavDataset, myPageIndex, myPageSize, TxtName, TxtFirstName, DTPBirthDate, TxtConfidentInfo, DTPDeseaseDate, DTPHospitalizationDate, DTPEnterDate, DTPBeginTreatementDate, DrpSitiation, DrpSexe, DTPStopDate, DTPReturnDate, DrpStopLabel, TxtBreakLabel, chkBrakFlag, chkStopFlag, ChkSign, ChkSecurity, ChkActive);
            // The first four columns must hold a date. DBNull converts to an empty string, and
            // DateTime.Parse throws on that. Empty stop and break dates become DateTime.MinValue.
            DTPDeseaseDate.SelectedDate = DateTime.Parse(myNavDataset.Tables[0].Rows[myPageIndex]["DeseaseDate"].ToString()); ;
            DTPHospitalizationDate.SelectedDate = DateTime.Parse(myNavDataset.Tables[0].Rows[myPageIndex]["HospitalizationDate"].ToString());
            DTPEnterDate.SelectedDate = DateTime.Parse(myNavDataset.Tables[0].Rows[myPageIndex]["EnterDate"].ToString());
            DTPBeginTreatementDate.SelectedDate = DateTime.Parse(myNavDataset.Tables[0].Rows[myPageIndex]["BeginTreatementDate"].ToString());
            DTPStopDate.SelectedDate = ParseDateOrMin(myNavDataset.Tables[0].Rows[myPageIndex]["Stop_Date"]);
            DTPReturnDate.SelectedDate = ParseDateOrMin(myNavDataset.Tables[0].Rows[myPageIndex]["Break_EndDate"]);
            DTPBreakDate.SelectedDate = ParseDateOrMin(myNavDataset.Tables[0].Rows[myPageIndex]["Break_BeginDate"]);
            // Labels are read as text, and DBNull gives an empty string.
            this.DrpStopLabel.Text = myNavDataset.Tables[0].Rows[myPageIndex]["Stop_Label"].ToString();
            this.TxtBreakLabel.Text = myNavDataset.Tables[0].Rows[myPageIndex]["Break_Label"].ToString();
            // Save's modify path uses NumRow to find the row to update, so it must match the
            // patient shown.
            Session["NumRow"] = myPageIndex;
            clsNewPatient = null;

            // Acts only in create mode; in navigate or modify mode the filled values stay.
            RefreshControl();
        }

        /// <summary>
        /// Scans the first table in row order for the first row whose trimmed Last_Name and
        /// First_Name exactly equal the name boxes' texts. The match is case-sensitive and the box
        /// texts are not trimmed: a stored "X " matches a box "X", but a box "X " does not. The
        /// first match fills the passed object and returns. With no match the object is left as it
        /// was, which is how FillField tells the two cases apart.
        /// </summary>
        public void Fill_From_DataSet(DataSet myDataSet, PageParameters pageParameter, maPatient clsNewPatient)
        {

            TextBox txtPatient_Last_Name = ((TextBox)pageParameter.pnlCriteria.FindControl("TxtName"));
            TextBox txtPatient_First_Name = ((TextBox)pageParameter.pnlCriteria.FindControl("TxtFirstName"));

            int i = 0;
            while (i <= myDataSet.Tables[0].Rows.Count - 1)
            {

                if (myDataSet.Tables[0].Rows[i]["Last_Name"].ToString().Trim() == txtPatient_Last_Name.Text && myDataSet.Tables[0].Rows[i]["First_Name"].ToString().Trim() == txtPatient_First_Name.Text)
                {

                    // Integer columns go through ToString and Int32.Parse, so DBNull (an empty
                    // string) throws FormatException and FillField's catch stops the fill part
                    // way.
                    clsNewPatient.PK_Patient = Int32.Parse(myDataSet.Tables[0].Rows[i]["PK_Patient"].ToString());
                    clsNewPatient.PatientType = myDataSet.Tables[0].Rows[i]["PatientType"].ToString();
                    clsNewPatient.PatientLabel = myDataSet.Tables[0].Rows[i]["PatientLabel"].ToString();
                    clsNewPatient.Last_Name = myDataSet.Tables[0].Rows[i]["Last_Name"].ToString();
                    clsNewPatient.First_Name = myDataSet.Tables[0].Rows[i]["First_Name"].ToString();
                    // Date and flag columns use "as", so DBNull or any other type becomes null
                    // instead of throwing.
                    clsNewPatient.BirthDate = myDataSet.Tables[0].Rows[i]["BirthDate"] as Nullable<DateTime>; ;
                    clsNewPatient.ConfidentInfo = myDataSet.Tables[0].Rows[i]["ConfidentInfo"].ToString();
                    clsNewPatient.DeseaseDate = myDataSet.Tables[0].Rows[i]["DeseaseDate"] as Nullable<DateTime>;
                    clsNewPatient.HospitalizationDate = myDataSet.Tables[0].Rows[i]["HospitalizationDate"] as Nullable<DateTime>;
                    clsNewPatient.EnterDate = myDataSet.Tables[0].Rows[i]["EnterDate"] as Nullable<DateTime>;
                    clsNewPatient.BeginTreatementDate = myDataSet.Tables[0].Rows[i]["BeginTreatementDate"] as Nullable<DateTime>;
                    clsNewPatient.SituationTypeID = Int32.Parse(myDataSet.Tables[0].Rows[i]["SituationTypeID"].ToString());
                    // Boolean.Parse accepts the "True" or "False" that a bool column's ToString
                    // gives; DBNull throws here.
                    clsNewPatient.Sign = Boolean.Parse(myDataSet.Tables[0].Rows[i]["Sign"].ToString());
                    clsNewPatient.SexType = Int32.Parse(myDataSet.Tables[0].Rows[i]["SexType"].ToString());
                    clsNewPatient.Security = Int32.Parse(myDataSet.Tables[0].Rows[i]["Security"].ToString());
                    clsNewPatient.Active = myDataSet.Tables[0].Rows[i]["Active"] as Nullable<Boolean>;
                    clsNewPatient.StopLabel = myDataSet.Tables[0].Rows[i]["StopLabel"].ToString();
                    clsNewPatient.BreakLabel = myDataSet.Tables[0].Rows[i]["BreakLabel"].ToString();
                    clsNewPatient.LastUpdateDate = myDataSet.Tables[0].Rows[i]["LastUpdateDate"] as Nullable<DateTime>;
                    clsNewPatient.LastUpdateUser = Int32.Parse(myDataSet.Tables[0].Rows[i]["LastUpdateUser"].ToString());
                    clsNewPatient.Stop_Flag = myDataSet.Tables[0].Rows[i]["Stop_Flag"] as Nullable<Boolean>;
                    clsNewPatient.Stop_Date = myDataSet.Tables[0].Rows[i]["Stop_Date"] as Nullable<DateTime>;
                    clsNewPatient.Break_Flag = myDataSet.Tables[0].Rows[i]["Break_Flag"] as Nullable<Boolean>;
                    clsNewPatient.Break_Label = myDataSet.Tables[0].Rows[i]["Break_Label"].ToString();
                    clsNewPatient.Break_BeginDate = myDataSet.Tables[0].Rows[i]["Break_BeginDate"] as Nullable<DateTime>;
                    clsNewPatient.Break_EndDate = myDataSet.Tables[0].Rows[i]["Break_EndDate"] as Nullable<DateTime>;
                    // Returns on the first match, so when names are duplicated, later rows are
                    // never used.
                    return;

                }
                i = i + 1;
            }
        }

        protected void SavePage(ControlCollection control)
        {
            foreach (Control ctl in control)
            {
                SavePage(ctl.Controls);
            }

        }


        /// <summary>
        /// Only in create mode: clears every field and hides the break, return and stop date
        /// pickers with their labels, and sets situation and sex to their first items. In other
        /// modes the form is left as it is. Like Refresh_Status, it needs the mode in session,
        /// because unboxing null throws.
        /// </summary>
        protected void RefreshControl()
        {
            if ((PatientModeEnum)Session["PatientMode"] == PatientModeEnum.create)
            {
                TxtName.Text = "";
                TxtFirstName.Text = "";
                TxtConfidentInfo.Text = "";
                this.DTPBreakDate.Visible = false;
                this.LblBreakDate.Visible = false;
                this.DTPReturnDate.Visible = false;
                this.LblReturnDate.Visible = false;
                this.DTPStopDate.Visible = false;
                this.LblStopDate.Visible = false;
                DTPBirthDate.SelectedDate = DateTime.MinValue;
                DTPDeseaseDate.SelectedDate = DateTime.MinValue;
                DTPEnterDate.SelectedDate = DateTime.MinValue;
                DTPHospitalizationDate.SelectedDate = DateTime.MinValue;
                DTPBeginTreatementDate.SelectedDate = DateTime.MinValue;
                DTPStopDate.SelectedDate = DateTime.MinValue;
                DTPBreakDate.SelectedDate = DateTime.MinValue;
                DTPReturnDate.SelectedDate = DateTime.MinValue;
                this.DrpStopLabel.SelectedIndex = -1;
                this.TxtBreakLabel.Text = "";

                chkBrakFlag.Checked = false;
                chkStopFlag.Checked = false;
                ChkSign.Checked = false;
                ChkSecurity.Checked = false;
                ChkActive.Checked = false;

                DrpSitiation.SelectedIndex = 0;
                DrpSexe.SelectedIndex = 0;

            }
        }

        #endregion


    }
}
