/*
 * Shows a project's documents in a paged, sortable, filterable grid, switching between project
 * documents and patient documents. The full list is loaded into Session["DocumentList"].
 * FilterGVDocuments narrows it into CurrentViewList, sorts it and binds the grid.
 * InitializeSession then picks the selected row and publishes its Name, PatientCode and Path
 * through session-backed properties. Filter text, sort state and the current row and page indexes
 * also live in Session, so they survive callbacks. They require Session["DocumentType"] and
 * Session["DocumentFilter"] to be set before most methods run. Menu, row and export actions open
 * pop-up windows or confirm dialogs and then reload the list through the same path.
 */
#region Directives
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;

using Anthem;

using BLL;
using Objects.Commun;
using Objects.Projects;
using Objects.Editions;
using Objects.Users;
#endregion

namespace Modules.Projects.Controls
{
    using Commun = Objects.Commun.Commun;
    public partial class Modules_Documents_Controls_DocumentList : System.Web.UI.UserControl, IPartageDocumant
    {
        protected global::Anthem.Panel PnlDocumentMenu;
        protected global::Anthem.ImageButton ImgBtnExport;
        protected global::Anthem.ImageButton ImgBtnDebut;
        protected global::Anthem.ImageButton ImgBtnPrevPage;
        protected global::Anthem.ImageButton ImgBtnPrés;
        protected global::Anthem.ImageButton ImgBtnSuiv;
        protected global::Anthem.ImageButton ImgBtnNextPage;
        protected global::Anthem.ImageButton ImgBtnFin;
        protected global::Anthem.Label LblStatus;
        protected global::Anthem.Label LblNbrItem;
        protected global::Anthem.RadioButtonList RbtnDocType;
        protected global::skmMenu.Menu MDocuments;
        protected global::Anthem.Panel PnlFilter;
        protected global::AnthemExtensions.FilterTextBox TxtFilterPatient;
        protected global::Anthem.ImageButton ImgBtnFilter1;
        protected global::AnthemExtensions.FilterTextBox TxtFilterDoc;
        protected global::Anthem.ImageButton ImgBtnFilter2;
        protected global::AnthemExtensions.GridView GVDocuments;
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        #region Properties
        /// <summary>
        /// Filtered and sorted documents currently bound to the grid; the getter stores and returns
        /// a new empty list when the session holds none, so callers never receive null.
        /// </summary>
        public List<Document> CurrentViewList
        {
            get
            {
                if (Session["DocumentCurrentViewList"] != null)
                    return (List<Document>)Session["DocumentCurrentViewList"];
                else
                {
                    Session["DocumentCurrentViewList"] = new List<Document>();
                    return (List<Document>)Session["DocumentCurrentViewList"];
                }
            }
            set
            {
                Session["DocumentCurrentViewList"] = value;
            }
        }
        #endregion

        #region Property for web parts consumer
        /// <summary>
        /// Name of the selected document, written by InitializeSession and read by the delete
        /// confirmations and PrdicateKey; an empty string means no selection.
        /// </summary>
        [System.Web.UI.WebControls.WebParts.WebBrowsable(false)]
        [System.Web.UI.WebControls.WebParts.Personalizable(false)]
        public string Name
        {
            get
            {
                if (Session["DocumentSelectedNameKey"] != null)
                    return Session["DocumentSelectedNameKey"].ToString();
                else
                    return "";
            }
            set
            {
                Session["DocumentSelectedNameKey"] = value;
            }
        }
        #endregion

        #region Properties
        /// <summary>
        /// Patient code of the selected row; InitializeSession leaves it empty in project mode, and
        /// PrdicateKey compares against it only in patient mode.
        /// </summary>
        public string PatientCode
        {
            get
            {
                if (Session["DocumentSelectedPatientKey"] != null)
                    return Session["DocumentSelectedPatientKey"].ToString();
                else
                    return "";
            }
            set
            {
                Session["DocumentSelectedPatientKey"] = value;
            }
        }

        /// <summary>
        /// Project whose documents are listed; Consommation compares against this value to decide
        /// whether a reload is needed.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["C_ProjectCode"] != null)
                    return Session["C_ProjectCode"].ToString();
                else
                    return "";
            }
            set
            {
                Session["C_ProjectCode"] = value;
            }
        }
        /// <summary>
        /// Path of the selected document as stored on the row; the menu's Delete only asks for
        /// confirmation when this is non-empty.
        /// </summary>
        public string Path
        {
            get
            {
                if (Session["C_Path"] != null)
                    return Session["C_Path"].ToString();
                else
                    return "";
            }
            set
            {
                Session["C_Path"] = value;
            }
        }

        /// <summary>
        /// Whether the user may edit documents; InitializeGlobalisation resets it to false on each
        /// pass, and FillMenu and Commun.IsUpdatedProject read it afterwards, so it must be set
        /// before them.
        /// </summary>
        public bool IsAuthorized
        {
            get
            {
                if (Session["C_IsAuthorized"] != null)
                    return Convert.ToBoolean(Session["C_IsAuthorized"]);
                else
                    return false;
            }
            set
            {
                Session["C_IsAuthorized"] = value;
            }
        }
        #endregion

        #region IPartageDocumant Members
        /// <summary>
        /// Provider end of the web part connection named "FournisseurConsommateur"; it hands out
        /// this control itself as the shared interface.
        /// </summary>
        [ConnectionProvider("FournisseurConsommateur")]
        public IPartageDocumant PartageDocumant()
        {
            return this;
        }
        #endregion

        #region Events

        #region Page Loader
        /// <summary>
        /// The first-request branch runs in a fixed order: load the list, set the page size,
        /// restore the document type layout, filter and bind, then apply labels and rights and
        /// build the menu, and finally let Commun.IsUpdatedProject adjust the grid and menu.
        /// </summary>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Runs on every request, postbacks included, so the buttons get their Commun.AddSurvol
            // setup on each round trip.
            AddSabierToControls();
            if (!Page.IsPostBack)
            {
                InitializeSessionList();
                // Page size comes from the parameter with code "03", converted to int;
                // SetNewIndexs divides by it, so it must not be zero.
                GVDocuments.PageSize = Convert.ToInt32(CommunManager.ParametersGet("Code", "03").Value);
                // Restores the last chosen document type; patient mode sorts by patient code and
                // shows the patient column and filter, while project mode sorts by name, clears
                // and hides the patient filter and widens the document filter.
                if (Session["DocumentType"] != null)
                {
                    RbtnDocType.SelectedValue = Session["DocumentType"].ToString();
                    if (Session["DocumentType"].ToString() == "PATIENT")
                    {
                        ((Document)Session["DocumentFilter"]).SortColumn = "PatientCode";
                        ((Document)Session["DocumentFilter"]).SortDirection = "Ascending";

                        this.GVDocuments.Columns[1].Visible = true;
                        this.TxtFilterPatient.Visible = true;
                        this.ImgBtnFilter1.Visible = true;
                        this.TxtFilterDoc.Width = Unit.Pixel(455);
                    }
                    else
                    {
                        ((Document)Session["DocumentFilter"]).SortColumn = "Name";
                        ((Document)Session["DocumentFilter"]).SortDirection = "Ascending";
                        this.TxtFilterPatient.Text = "";
                        this.TxtFilterPatient.Visible = false;
                        this.ImgBtnFilter1.Visible = false;
                        this.GVDocuments.Columns[1].Visible = false;
                        this.TxtFilterDoc.Width = Unit.Pixel(575);
                    }
                    // These flags make Anthem send the changed filter controls back to the browser
                    // after a callback.
                    this.TxtFilterDoc.UpdateAfterCallBack = true;
                    this.TxtFilterPatient.UpdateAfterCallBack = true;
                    this.ImgBtnFilter1.UpdateAfterCallBack = true;
                }
                PositionFilterGVDocuments();
                FilterGVDocuments();
                InitializeGlobalisation();
                FillMenu();
                PositionWidthFilter();
                Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVDocuments,
                                                    0,
                                                    -1,
                                                    -1,
                                                    PnlDocumentMenu,
                                                    MDocuments,
                                                    null, null);
            }
        }
        #endregion

        #region SAUBIER
        /// <summary>
        /// Each image button used for filtering, export and navigation goes through
        /// Commun.AddSurvol.
        /// </summary>
        private void AddSabierToControls()
        {
            Commun.AddSurvol(ImgBtnFilter1);
            Commun.AddSurvol(ImgBtnFilter2);
            Commun.AddSurvol(ImgBtnExport);
            Commun.AddSurvol(ImgBtnSuiv);
            Commun.AddSurvol(ImgBtnPrés);
            Commun.AddSurvol(ImgBtnDebut);
            Commun.AddSurvol(ImgBtnFin);
            Commun.AddSurvol(ImgBtnNextPage);
            Commun.AddSurvol(ImgBtnPrevPage);
        }
        #endregion

        #region InitializeGlobalisation
        /// <summary>
        /// Sets tooltips, column headers and radio labels from resources, then decides edit rights.
        /// Column 0 and IsAuthorized are turned on only when the user's AccesCode is "1" and the
        /// user holds an "UPDATE" authorization for the document-management treatment.
        /// </summary>
        private void InitializeGlobalisation()
        {
            ImgBtnFilter1.ToolTip = Resources.Commun.LblFilter;
            ImgBtnFilter2.ToolTip = Resources.Commun.LblFilter;
            this.GVDocuments.Columns[1].HeaderText = Resources.Projects.LblPatient;
            this.GVDocuments.Columns[2].HeaderText = Resources.Projects.LblDocument;
            this.ImgBtnNextPage.ToolTip = Resources.Commun.ImgBtnNextPage;
            this.ImgBtnPrevPage.ToolTip = Resources.Commun.ImgBtnPrevPage;
            this.ImgBtnDebut.ToolTip = Resources.Commun.ImgBtnBegin;
            this.ImgBtnFin.ToolTip = Resources.Commun.ImgBtnEnd;
            this.ImgBtnSuiv.ToolTip = Resources.Commun.ImgBtnNext;
            this.ImgBtnPrés.ToolTip = Resources.Commun.ImgBtnBack;
            this.ImgBtnExport.ToolTip = Resources.Commun.ImgBtnExport;
            this.RbtnDocType.Items[0].Text = Resources.Projects.LblProjet;
            this.RbtnDocType.Items[1].Text = Resources.Projects.LblPatient;
            this.GVDocuments.Columns[0].Visible = false;
            IsAuthorized = false;
            string isUpdated = "0";
            User user = new User();
            user = UserManager.UsersGet("UserName", Page.User.Identity.Name, Profile.Culture);
            // A user lookup with an empty UserName leaves isUpdated at "0", which blocks edit
            // rights whatever authorizations are listed.
            if (!(string.IsNullOrEmpty(user.UserName)))
                isUpdated = user.AccesCode;
            List<TreatmentAuthorization> lstAuthorized = new List<TreatmentAuthorization>();
            lstAuthorized = UserManager.TreatmentAuthorizationList("UserTreat", Page.User.Identity.Name, Commun.MANGEMENTDOCTRAIT, Profile.Culture);
            foreach (TreatmentAuthorization treatmentAuthorization in lstAuthorized)
            {
                if ((treatmentAuthorization.AuthorizationCode == "UPDATE") && (isUpdated == "1"))
                {
                    this.GVDocuments.Columns[0].Visible = true;
                    IsAuthorized = true;
                }
            }
            GVDocuments.DataBind();
        }
        #endregion

        #region Method Fill GVDocuments
        /// <summary>
        /// Binds the grid to CurrentViewList and flags it for refresh after an Anthem callback;
        /// every path that changes the list or the selection ends here.
        /// </summary>
        public void BindData()
        {
            GVDocuments.DataSource = CurrentViewList;
            GVDocuments.DataBind();
            GVDocuments.UpdateAfterCallBack = true;
        }

        /// <summary>
        /// Method : FillGVDocuments
        /// </summary>
        public void FillGVDocuments()
        {
            BindData();
            SetNewIndexs();
            // Needs Session["DocumentCurrentIndex"] to already hold an int, since the unboxing
            // cast fails on null.
            InitializeSession((int)Session["DocumentCurrentIndex"]);
            FillLblCurrentItem();
        }
        #endregion

        #region PositionFilterGVDocuments
        private void PositionFilterGVDocuments()
        {
        }
        #endregion

        #region Get filter from connection consumer
        /// <summary>
        /// Get filter from connection consumer
        /// </summary>
        [ConnectionConsumer("FournisseurConsommateur")]
        public void Consommation(IPartageProjectCode c)
        {
            if (ProjectCode != c.ProjectCode)
            {
                ProjectCode = c.ProjectCode;
                InitializeSessionList();
                PositionFilterGVDocuments();
                FilterGVDocuments();
                InitializeGlobalisation();
                FillMenu();
                Commun.IsUpdatedProject(IsAuthorized, ProjectCode, GVDocuments,
                                                    0,
                                                    -1,
                                                    -1,
                                                    PnlDocumentMenu,
                                                    MDocuments,
                                                    null, null);
            }
        }
        #endregion
        #endregion

        #region Methodes

        #region FillMenu
        /// <summary>
        /// Fill the main menu
        /// </summary>
        private void FillMenu()
        {
            MDocuments.Items.Clear();
            Commun.SetStyleMnuCmdLeft(MDocuments);
            MDocuments.Items.Add(Commun.AddMenuItem("", "", "/" + Session["SitePath"].ToString() + "/Images/img_mn_down.gif"));
            MDocuments.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuNew, "New"));
            MDocuments.Items[0].SubItems.Add(Commun.AddMenuItem(Resources.Commun.MnuDelete, "Delete"));
            if (Commun.IsUpdatedProject(ProjectCode))
                if (IsAuthorized)
                    MDocuments.Items[0].Enabled = true;
                else
                    MDocuments.Items[0].Enabled = false;
            else
                MDocuments.Items[0].Enabled = false;
            PnlDocumentMenu.UpdateAfterCallBack = true;
        }
        #endregion

        #region Fill Grid
        /// <summary>
        /// Per-row setup delegated to Commun: tooltips for the edit and delete images in column 0,
        /// hover attributes for the current theme, and image arguments.
        /// </summary>
        protected void GVDocuments_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            Commun.AddToolTipToRow(e, 0, 0, Resources.Commun.MnuEdit, Resources.Commun.MnuDelete);
            Commun.RowAddAttributesSurvole(e, this, this.Page, Profile.Theme);
            Commun.AddImagesArguments(e);
        }
        #endregion

        #region Grid Sort
        /// <summary>
        /// Each sort click flips the stored direction whatever column is clicked. For example, if
        /// the list is ascending by Name and the user clicks Patient, it becomes descending by
        /// PatientCode. The list is then re-sorted, and the selection is re-located so the same
        /// document stays selected.
        /// </summary>
        protected void GVDocuments_Sorting(object sender, GridViewSortEventArgs e)
        {
            if (((Document)Session["DocumentFilter"]).SortDirection == SortDirection.Ascending.ToString())
                ((Document)Session["DocumentFilter"]).SortDirection = SortDirection.Descending.ToString();
            else
                ((Document)Session["DocumentFilter"]).SortDirection = SortDirection.Ascending.ToString();
            ((Document)Session["DocumentFilter"]).SortColumn = e.SortExpression;
            SortData();
            BindData();
            SetNewIndexs();
            InitializeSession((int)Session["DocumentCurrentIndex"]);
        }
        #endregion

        #region Row_Deleting
        /// <summary>
        /// Delete image in a row; the click counts only when it lands within the image's top-left
        /// 15 by 15 pixels. The CommandArgument row index selects that row first, so Name holds the
        /// document named in the confirmation.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            Anthem.ImageButton rowDelete = (Anthem.ImageButton)sender;
            if ((e.X < 15) && (e.Y < 15))
            {
                if (rowDelete != null)
                {
                    InitializeSession(Convert.ToInt32(rowDelete.CommandArgument));
                    if (!string.IsNullOrEmpty(Name))
                    {
                        // DeleteDoc runs only if the user confirms; "#1" in the message is
                        // replaced by the document name.
                        BLL.Delegate eventHandler = new BLL.Delegate(DeleteDoc);
                        MessageManager.Confirm(Resources.Messages.MsgConfirmDelete.Replace("#1", Name), eventHandler);
                    }
                }
            }
        }
        #endregion

        #region PositionWidthFilter
        /// <summary>
        /// Copies the stored filter values back into the text boxes once a filter has been applied
        /// (Flag is set by FilterGVDocuments), otherwise clears them.
        /// </summary>
        private void PositionWidthFilter()
        {
            if (((Document)Session["DocumentFilter"]).Flag == true)
            {
                TxtFilterPatient.Text = ((Document)Session["DocumentFilter"]).PatientCode;
                TxtFilterDoc.Text = ((Document)Session["DocumentFilter"]).Name;
            }
            else
            {
                TxtFilterPatient.Text = "";
                TxtFilterDoc.Text = "";
            }
        }
        #endregion

        #region Predicate
        /// <summary>
        /// Keeps a document unless Commun.IsEquals reports true for the patient filter against its
        /// patient code or for the document filter against its name; either match excludes it.
        /// </summary>
        private bool PrdicateFilter(Document obj)
        {
            if (Commun.IsEquals(TxtFilterPatient, obj.PatientCode))
                return false;
            if (Commun.IsEquals(TxtFilterDoc, obj.Name))
                return false;

            return true;
        }
        #endregion

        #region FilterGVDocuments
        /// <summary>
        /// Saves the current filter text into the session filter object, then rebuilds
        /// CurrentViewList from the full list, sorts it and binds. Session["DocumentList"] must be
        /// loaded first, so every caller runs InitializeSessionList before this.
        /// </summary>
        private void FilterGVDocuments()
        {
            ((Document)Session["DocumentFilter"]).Flag = true;
            ((Document)Session["DocumentFilter"]).PatientCode = TxtFilterPatient.Text;
            ((Document)Session["DocumentFilter"]).Name = TxtFilterDoc.Text;

            CurrentViewList = ((List<Document>)Session["DocumentList"]).FindAll(PrdicateFilter);
            SortData();
            FillGVDocuments();
        }
        #endregion

        #region Export
        /// <summary>
        /// Builds export rows from the visible list and the filter captions, passes them with the
        /// report path and file name to Edition.InitDataExport, and keeps the grid in
        /// Session["GridView"]. The export options window opens only when there is at least one
        /// row; otherwise an alert is shown.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            List<EditionData> listData = DocumentsListEdition(CurrentViewList);
            List<EditionFilter> listFilter = LstDocumentsFilter();
            Edition.InitDataExport(GetTitle(), listData, listFilter, GetPath(), GetFilterLabel(), GetFilterLabelForPDF(), GetFileName());
            Session["GridView"] = GVDocuments;
            if (listData.Count != 0)
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/ExportOption.aspx','Option','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            else
                MessageManager.AlertMsg(Resources.Messages.MsgPrintDataIsNull);
        }
        #endregion

        #region GetFileName
        /// <summary>
        /// Clears the user's temporary files, then names the export after the user and the page
        /// title text after the last colon. For example, a title "Projects: Documents" yields
        /// "user_Documents", because +2 skips the colon and the following space. A title with no
        /// colon gives a start index of 1, dropping the first character.
        /// </summary>
        private string GetFileName()
        {
            Commun.ClearTemp(Page.User.Identity.Name);
            return Page.User.Identity.Name + "_" + Page.Title.Substring(Page.Title.LastIndexOf(':') + 2);
        }
        #endregion

        #region GetPath
        /// <summary>
        /// Physical path of the report template, built from the site root stored in
        /// Session["SitePath"].
        /// </summary>
        private string GetPath()
        {
            return HttpContext.Current.Server.MapPath("/" + Session["SitePath"].ToString() + "/Reports/Projects/DocumentList.rpt");
        }
        #endregion

        #region GetTitle
        /// <summary>
        /// Report title: the SIMEDITION reference label for the treatment code plus "01", followed
        /// by the selected document type text and " : " and the project code.
        /// </summary>
        private string GetTitle()
        {
            string keyCode = Commun.MANGEMENTDOCTRAIT + "01";
            string StrList = CommunManager.ReferencesGetLabel("KeyCode", keyCode, "SIMEDITION", Profile.Culture);
            StrList = StrList + " " + RbtnDocType.SelectedItem.Text + " : " + ProjectCode;
            return StrList;
        }
        #endregion

        #region DocumentsFilter
        /// <summary>
        /// Always yields two filter entries. In patient mode the first is the patient column
        /// caption with its filter text; otherwise it is the project label with an empty value. The
        /// second is always the document caption with its filter text.
        /// </summary>
        private List<EditionFilter> LstDocumentsFilter()
        {
            List<EditionFilter> FilterList = new List<EditionFilter>();
            if (Session["DocumentType"].ToString() == "PATIENT")
                FilterList.Add(new EditionFilter(GVDocuments.Columns[1].HeaderText, TxtFilterPatient.Text));
            else
                FilterList.Add(new EditionFilter(Resources.Projects.LblProjet, ""));
            FilterList.Add(new EditionFilter(GVDocuments.Columns[2].HeaderText, TxtFilterDoc.Text));
            return FilterList;
        }
        #endregion

        #region DocumentsListEdition
        /// <summary>
        /// DocumentsListEdition
        /// </summary>
        /// <param name="lstData"></param>
        /// <returns></returns>
        public List<EditionData> DocumentsListEdition(List<Document> lstData)
        {
            List<EditionData> listPrint = new List<EditionData>();
            EditionData objPrint;
            foreach (Document obj in lstData)
            {
                objPrint = new EditionData();
                if (Session["DocumentType"].ToString() == "PATIENT")
                    objPrint.DataField1 = obj.PatientCode;
                else
                    objPrint.DataField1 = ProjectCode;

                objPrint.DataField2 = obj.Name;
                objPrint.DataField3 = RbtnDocType.SelectedValue;
                objPrint.DataField10 = Profile.Theme;
                listPrint.Add(objPrint);
            }
            return listPrint;
        }
        #endregion

        #region Method InitializeSession
        /// <summary>
        /// Selects a row on the current page and publishes its data keys. An index past the last
        /// row falls back to 0; for example, with 4 rows a request for 6 selects row 0. The stored
        /// page index is applied if it is below PageCount; otherwise the session takes the grid's
        /// own page index. The rebind is needed before SelectedDataKey reflects the new page and
        /// selection.
        /// </summary>
        private void InitializeSession(int value)
        {
            if (value >= GVDocuments.Rows.Count)
                value = 0;
            GVDocuments.SelectedIndex = value;
            Session["DocumentCurrentIndex"] = value;
            if ((int)Session["DocumentCurrentPageIndex"] < GVDocuments.PageCount)
                GVDocuments.PageIndex = (int)Session["DocumentCurrentPageIndex"];
            else
                Session["DocumentCurrentPageIndex"] = GVDocuments.PageIndex;
            BindData();
            // With no selected key, as with an empty list, all three selection values are cleared,
            // so the delete actions find no Name or Path.
            if (GVDocuments.SelectedDataKey != null)
            {
                if (Session["DocumentType"].ToString() == "PATIENT")
                    PatientCode = GVDocuments.SelectedDataKey["PatientCode"].ToString();
                else
                    PatientCode = "";
                Path = GVDocuments.SelectedDataKey["Path"].ToString();
                Name = GVDocuments.SelectedDataKey["Name"].ToString();
            }
            else
            {
                PatientCode = "";
                Path = "";
                Name = "";
            }
            FillLblCurrentItem();
        }
        #endregion

        #region Method InitializeSessionList
        /// <summary>
        /// Method : InitializeSessionList
        /// </summary>
        private void InitializeSessionList()
        {
            if (ProjectCode != null)
                Session["DocumentList"] = ProjectManager.DocumentsList("", ProjectCode, Session["DocumentType"].ToString(), Page.User.Identity.Name, Profile.Culture);
        }
        #endregion

        #region GVDocuments_RowCommand
        protected void GVDocuments_RowCommand(object sender, GridViewCommandEventArgs e)
        {
        }
        #endregion

        #region FilterLb
        private string GetFilterLabel()
        {
            string txt;
            txt = "";
            return txt;
        }
        #endregion

        #region FilterLbContainMarker
        private string GetFilterLabelForPDF()
        {
            string txt;
            txt = "";
            return txt;
        }
        #endregion
        #endregion

        #region Management Document
        /// <summary>
        /// New writes a script that opens the creation window with the project code and document
        /// type in the query string. Delete asks for confirmation only when a row is selected and
        /// its Path is non-empty.
        /// </summary>
        protected void MDocuments_MenuItemClick(object sender, skmMenu.MenuItemClickEventArgs e)
        {

            switch (e.CommandName)
            {
                case "New":
                    Response.Write("<body><script>gobjWin=window.open(\"/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/DocumentManagementNew.aspx?ProjectCode=" + ProjectCode + "&DocType=" + RbtnDocType.SelectedValue + "  \",'DocumentManagementNew','left=300,top=150,width=327,height=400,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
                    break;
                case "Delete":
                    if ((GVDocuments.SelectedDataKey != null) && !(string.IsNullOrEmpty(Path)))
                    {
                        BLL.Delegate eventHandler = new BLL.Delegate(DeleteDoc);
                        MessageManager.ConfirmPost(Resources.Messages.MsgConfirmDelete.Replace("#1", Name), eventHandler);
                    }
                    break;
            }
        }

        #region DeleteDoc
        /// <summary>
        /// Finds the list position of the selected grid row via Commun.GetIndex and deletes the
        /// file at the mapped path. It moves the stored row index back by one so the selection
        /// stays on a neighbour. Then it reloads and re-filters the list. If the index is not
        /// within CurrentViewList, nothing happens.
        /// </summary>
        private void DeleteDoc()
        {
            Document doc = new Document();
            int nIndex;
            nIndex = Commun.GetIndex(GVDocuments, (int)Session["DocumentCurrentIndex"]);
            if (CurrentViewList.Count > nIndex)
            {
                doc = CurrentViewList[nIndex];
                File.Delete(Server.MapPath(doc.Path));
                if ((int)Session["DocumentCurrentIndex"] > 0)
                    Session["DocumentCurrentIndex"] = (int)Session["DocumentCurrentIndex"] - 1;
                InitializeSessionList();
                PositionFilterGVDocuments();
                FilterGVDocuments();
            }
        }

        #endregion

        #region GVDocuments_SelectedIndexChanging
        /// <summary>
        /// Row selection goes through InitializeSession, so the selection properties follow the
        /// clicked row.
        /// </summary>
        protected void GVDocuments_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            InitializeSession(e.NewSelectedIndex);
        }
        #endregion

        #region ImgBtnFilter1_Click
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            FilterGVDocuments();
        }
        #endregion

        #region RbtnDocType_SelectedIndexChanged
        /// <summary>
        /// Stores the new document type and applies its default sort and layout, the same as on
        /// first load. It then reloads the list for that type, filters, and flags the filter
        /// controls for refresh after the callback.
        /// </summary>
        protected void RbtnDocType_SelectedIndexChanged(object sender, EventArgs e)
        {
            Session["DocumentType"] = RbtnDocType.SelectedValue;
            if (RbtnDocType.SelectedValue == "PATIENT")
            {
                ((Document)Session["DocumentFilter"]).SortColumn = "PatientCode";
                ((Document)Session["DocumentFilter"]).SortDirection = "Ascending";

                this.GVDocuments.Columns[1].Visible = true;
                TxtFilterPatient.Visible = true;
                ImgBtnFilter1.Visible = true;
                TxtFilterDoc.Width = Unit.Pixel(455);
            }
            else
            {
                ((Document)Session["DocumentFilter"]).SortColumn = "Name";
                ((Document)Session["DocumentFilter"]).SortDirection = "Ascending";
                this.TxtFilterPatient.Text = "";
                this.TxtFilterPatient.Visible = false;
                this.ImgBtnFilter1.Visible = false;
                this.GVDocuments.Columns[1].Visible = false;
                this.TxtFilterDoc.Width = Unit.Pixel(575);
            }
            InitializeSessionList();
            PositionFilterGVDocuments();
            FilterGVDocuments();
            this.TxtFilterDoc.UpdateAfterCallBack = true;
            this.TxtFilterPatient.UpdateAfterCallBack = true;
            this.ImgBtnFilter1.UpdateAfterCallBack = true;
            FillGVDocuments();
        }
        #endregion

        #endregion
        #region Pagination

        #region ImgBtnPrevPage_Click
        /// <summary>
        /// Page buttons change only the stored page index; FillPageGrid applies it and selects the
        /// first row of that page. The previous-page button does nothing on page 0.
        /// </summary>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["DocumentCurrentPageIndex"] != 0)
            {
                Session["DocumentCurrentPageIndex"] = (int)Session["DocumentCurrentPageIndex"] - 1;
                FillPageGrid();
            }
        }
        #endregion

        #region ImgBtnNextPage_Click
        /// <summary>
        /// Does nothing on the last page; for example, with PageCount 3 the stored index stops at
        /// 2.
        /// </summary>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["DocumentCurrentPageIndex"] != GVDocuments.PageCount - 1)
            {
                Session["DocumentCurrentPageIndex"] = (int)Session["DocumentCurrentPageIndex"] + 1;
                FillPageGrid();
            }
        }
        #endregion

        #region ImgBtnDebut_Click
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            Session["DocumentCurrentPageIndex"] = 0;
            FillPageGrid();
        }
        #endregion

        #region ImgBtnPrés_Click
        /// <summary>
        /// Moves the selection up one row within the current page; it is ignored on the first row
        /// or when nothing is selected (-1).
        /// </summary>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            if ((GVDocuments.SelectedIndex != 0) && (GVDocuments.SelectedIndex != -1))
            {
                InitializeSession(GVDocuments.SelectedIndex - 1);
            }
        }
        #endregion

        #region ImgBtnSuiv_Click
        /// <summary>
        /// Moves the selection down one row; on the last row of the page it does nothing, so it
        /// never crosses to the next page.
        /// </summary>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            if (GVDocuments.SelectedIndex != GVDocuments.Rows.Count - 1)
            {
                InitializeSession(GVDocuments.SelectedIndex + 1);
            }
        }
        #endregion

        #region ImgBtnFin_Click
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            if ((int)Session["DocumentCurrentPageIndex"] != GVDocuments.PageCount - 1)
            {
                Session["DocumentCurrentPageIndex"] = GVDocuments.PageCount - 1;
                FillPageGrid();
            }
        }
        #endregion

        #region FillPageGrid
        /// <summary>
        /// Selecting row 0 applies the stored page index and rebinds. The page label uses the raw
        /// index when the grid is empty and a 1-based index otherwise.
        /// </summary>
        private void FillPageGrid()
        {
            InitializeSession(0);
            if (this.GVDocuments.Rows.Count == 0)
                LblStatus.Text = " Page : " + (GVDocuments.PageIndex).ToString() + " / " + GVDocuments.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (GVDocuments.PageIndex + 1).ToString() + " / " + GVDocuments.PageCount.ToString();
            FillLblCurrentItem();
        }
        #endregion

        #region FillLblCurrentItem
        /// <summary>
        /// The item label shows the selected document's list position, 1-based via Commun.GetIndex,
        /// against the filtered total, for example "3 / 27". An empty page shows "0 / 0". The page
        /// label repeats the rule used in FillPageGrid.
        /// </summary>
        private void FillLblCurrentItem()
        {
            if (this.GVDocuments.Rows.Count > 0)
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " " +
                (Commun.GetIndex(GVDocuments, GVDocuments.SelectedIndex) + 1) + " / " + this.CurrentViewList.Count;
            else
                LblNbrItem.Text = Resources.Commun.LblCurrentItem + " 0 / 0 ";

            if (this.GVDocuments.Rows.Count == 0)
                LblStatus.Text = " Page : " + (this.GVDocuments.PageIndex).ToString() + " / " + this.GVDocuments.PageCount.ToString();
            else
                LblStatus.Text = " Page : " + (this.GVDocuments.PageIndex + 1).ToString() + " / " + this.GVDocuments.PageCount.ToString();
        }
        #endregion
        #endregion
        #region Predicate
        /// <summary>
        /// Matches the currently selected document: by name and patient code in patient mode, by
        /// name alone in project mode. Any other document type never matches.
        /// </summary>
        private bool PrdicateKey(Document obj)
        {
            if (Session["DocumentType"].ToString() == "PATIENT")
            {
                if (obj.Name == Name && obj.PatientCode == PatientCode)
                    return true;
                return false;
            }

            else if (Session["DocumentType"].ToString() == "PROJECT")
            {
                if (obj.Name == Name)
                    return true;
                return false;
            }
            else
                return false;
        }
        #endregion

        #region RefreshDataSource
        /// <summary>
        /// Method : SetNewIndexs
        /// </summary>
        public void SetNewIndexs()
        {
            int Index = CurrentViewList.FindIndex(PrdicateKey);
            if (Index != -1)
            {
                Session["DocumentCurrentIndex"] = Index % GVDocuments.PageSize;
                Session["DocumentCurrentPageIndex"] = Index / GVDocuments.PageSize;
            }
        }
        #endregion

        #region ManageSort
        /// <summary>
        /// Sorts CurrentViewList in place with a DocumentCollection comparer built from the
        /// session's sort direction and column; bind afterwards to show the new order.
        /// </summary>
        private void SortData()
        {
            CurrentViewList.Sort(new DocumentCollection(((Document)Session["DocumentFilter"]).SortDirection, ((Document)Session["DocumentFilter"]).SortColumn));
        }
        #endregion
    }
  }
