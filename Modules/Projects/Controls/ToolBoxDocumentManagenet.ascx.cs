using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.IO;
using System.Text;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using System.Data.SqlClient;
using System.Collections.Specialized;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_ToolBoxDocumentManagenet : System.Web.UI.UserControl
    {
        #region "Properties"

        /// <summary>
        /// Gets or sets the type (PROJECT/PATIENT) of caller.
        /// </summary>
        /// <value>The type of caller.</value>
        public string TypeOfCaller
        {
            get
            {
                // The first read stores the selected radio value, or PROJECT if none is selected.
                // Later reads return the stored value even if the radio choice changes.
                if (ViewState["TypeOfCaller"] == null)
                {
                    if (RbtnDocType.SelectedItem == null)
                    {
                        TypeOfCaller = DocumentTypeChoice.PROJECT;
                    }
                    else
                    {
                        TypeOfCaller = RbtnDocType.SelectedItem.Value;
                    }
                }
                return (string)ViewState["TypeOfCaller"];
            }
            set
            {
                ViewState["TypeOfCaller"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the selected activity id.
        /// </summary>
        /// <value>The selected activity id.</value>
        public int SelectedActivityId
        {
            get
            {
                if (ViewState["SelectedActivityId"] == null)
                    ViewState["SelectedActivityId"] = 0;
                return (int)ViewState["SelectedActivityId"];
            }
            set
            {
                ViewState["SelectedActivityId"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the selected ref mast type id.
        /// </summary>
        /// <value>The selected ref mast type id.</value>
        public int SelectedRefMastTypeId
        {
            get
            {
                if (ViewState["SelectedRefMastTypeId"] == null)
                    ViewState["SelectedRefMastTypeId"] = 0;
                return (int)ViewState["SelectedRefMastTypeId"];
            }
            set
            {
                ViewState["SelectedRefMastTypeId"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the patient id.
        /// </summary>
        /// <value>The patient id.</value>
        public int PatientId
        {
            get
            {
                if (ViewState["PatientId"] == null)
                    ViewState["PatientId"] = 0;
                return (int)ViewState["PatientId"];
            }
            set
            {
                ViewState["PatientId"] = value;
            }
        }

        /// <summary>
        /// Gets or sets the type of the project child.
        /// </summary>
        /// <value>The type of the project child.</value>
        public string ProjectChildType
        {
            get
            {
                if (ViewState["ProjectChildType"] == null)
                    ViewState["ProjectChildType"] = string.Empty;
                return (string)ViewState["ProjectChildType"];
            }
            set
            {
                ViewState["ProjectChildType"] = value;
            }
        }

        /// <summary>
        /// Gets the project document source.
        /// </summary>
        /// <value>The project document source.</value>
        public DataSet ProjectDocumentSource
        {
            get
            {
                if (ViewState["ProjectDocumentSource"] != null)
                    return (DataSet)ViewState["ProjectDocumentSource"];
                else
                    return null;
            }
        }
        /// <summary>
        /// Gets the DataSet source of the patient project document.
        /// </summary>
        /// <value>The patient project document source.</value>
        public DataSet PatientProjectDocumentSource
        {
            get
            {
                if (ViewState["PatientProjectDocumentSource"] != null)
                    return (DataSet)ViewState["PatientProjectDocumentSource"];
                else
                    return null;
            }
        }

        /// <summary>
        /// Gets or sets the row index.
        /// </summary>
        /// <value>The row index.</value>
        public int RowIndex
        {
            // Throws if read before any data row has been bound in this view state, because
            // unboxing null to int fails.
            get { return (int)ViewState["RowIndex"]; }
            set { ViewState["RowIndex"] = value; }
        }
        #endregion

        #region Page_Load Event Handler

        /// <summary>
        /// Handles the Load event of the Page control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.EventArgs"/> instance containing the event data.</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            if (!IsPostBack)
            {
                // Runs only on the first request. Later requests rely on ViewState and the
                // dropdown state.
                Load_ShowImageButton();
                Load_drpProject();
            }
        }

        #endregion

        #region IconChoice Enum (Image Icon)

        /// <summary>
        /// Enum of IconChoice.
        /// </summary>
        public enum IconChoice
        {
            PdfIcon,
            XlsIcon,
            DocIcon,
            RtfIcon,
            ImgIcon,
            GifIcon,
        };

        #endregion

        #region "local Methods"

        #region Load Data Source

        /// <summary>
        /// Loads a document source.
        /// </summary>
        private void LoadDocumentSource()
        {
            CommonBiz bizCommon = new CommonBiz();
            TxtFilterDoc.Text = string.Empty;
            // With no folder selected, no data source is set, but the grid is still bound below.
            if (drpProject.SelectedValue != string.Empty)
            {
                if (RbtnDocType.SelectedItem != null)
                {

                    DataSet _dataSet = new DataSet();
                    _dataSet = bizCommon.LoadDocumentsByCallerType(TypeOfCaller, SelectedRefMastTypeId, SelectedActivityId, PatientId);
                    DataTable _dtbl = _dataSet.Tables[0];

                    TxtFilterDoc.Text = "";

                    // Reset first so RowDataBound and Row_Mailing see no patient source unless the
                    // PATIENT branch sets one during this load.
                    ViewState["PatientProjectDocumentSource"] = null;

                    GVDocuments.DataSource = null;
                    // The full, unfiltered set is kept in ViewState because sorting rebinds from
                    // it later. The DataSet has to be serializable to be stored there.
                    ViewState["ProjectDocumentSource"] = _dataSet;
                    
                    switch (TypeOfCaller)
                    {
                        case DocumentTypeChoice.PROJECT :                        
                            GVDocuments.DataSource = _dataSet;
                            break;

                        case DocumentTypeChoice.PATIENT : 
                            // A row is kept only when its PATIENTCODE text equals the PatientId
                            // text. If no row matches, the grid keeps the null DataSource set
                            // above and PatientProjectDocumentSource stays null.
                            DataSet _DS = new DataSet();
                            DataTable _dtblPatient = new DataTable("DocPatient");
                            _dtblPatient = _dataSet.Tables[0].Clone();
                            _DS.Tables.Add(_dtblPatient);
                            foreach (DataRow _dtrw in _dtbl.Rows)
                            {
                                if (!(_dtrw["PATIENTCODE"].ToString().Equals(PatientId.ToString())))
                                    continue;

                                DataRow _dataRecord = _dataSet.Tables[0].NewRow();
                                _dataRecord.ItemArray = _dtrw.ItemArray;
                                _dtblPatient.ImportRow(_dataRecord);
                            }
                            // Every matching row is gathered in one DataSet, which the grid and
                            // the stored source then hold.
                            if (_dtblPatient.Rows.Count > 0)
                            {
                                GVDocuments.DataSource = _DS;
                                ViewState["PatientProjectDocumentSource"] = _DS;
                            }
                            
                            break;
                    }


                }
                else
                {
                    GVDocuments.DataSource = null;
                }
            }
            GVDocuments.DataBind();
        }

        /// <summary>
        /// Loads the project.
        /// </summary>
        private void Load_drpProject()
        {

            DataSet _dataSet = new DataSet();
            _dataSet = DocumentManagement.DotImageDirectoryTree(TypeOfCaller, ProjectChildType);
            drpProject.DataSource = _dataSet;
            drpProject.DataTextField = "DATA_ALIAS";
            drpProject.DataValueField = "DATA_PATH";
            drpProject.DataBind();
            LoadDocumentSource();

        }

        #endregion
            
        #region Document File Management

        /// <summary>
        /// Open a selected file in a new window.
        /// </summary>
        private void OpenSelectedFile()
        {        
            GridViewRow row = GVDocuments.Rows[RowIndex];
            // Cells are read by position, so the order of the columns in the markup decides which
            // cell holds the path. Hidden BoundFields render no text.
            string _strPath = row.Cells[3].Text;
            if (_strPath != null)
            {

                string _strJs = @"<script  language='Javascript'> window.open('" + HttpUtility.JavaScriptStringEncode(_strPath) + "',''," + "'status=yes,menubar=yes,location=yes,directories=yes,scrollbars=yes,resizable=yes,toolbar=yes') </script>";
                this.Page.RegisterClientScriptBlock("Redirection", _strJs);            
            }
        }


        /// <summary>
        /// Downloads the selected file.
        /// </summary>
        private void DownloadSelectedFile()
        {
            GridViewRow row = GVDocuments.Rows[RowIndex];
            string _strFileName = row.Cells[1].Text;
            string _strPath = row.Cells[3].Text;
            if (_strPath != null)
            {

                string _dirName = _strPath;

                FileInfo _file = new FileInfo(_dirName);
                int _absoluteNamelength = _dirName.Length;
                int _relativeNamelength = _strFileName.Length;
                // Removes the file name from the end of the full path to get the folder.
                // "C:\d\a.pdf" with name "a.pdf" gives "C:\d\". The folder is then joined with
                // FileInfo.Name.
                string _filePath = _dirName.Substring(0, _absoluteNamelength - _relativeNamelength);

                Response.Clear();
                Response.AddHeader("Content-Disposition", "filename=" + _strFileName);
                Response.AddHeader("Content-Length", _file.Length.ToString());
                Response.WriteFile(_filePath + _file.Name);
                // Response.End stops the rest of the page from running, so nothing is written
                // after the file bytes.
                Response.End();
            }


        }

        #endregion 

        #endregion

        #region Image Button Icon Changes

        /// <summary>
        /// Synchronize the images buttons for the navigation of the documents.
        /// </summary>
        private void Load_ShowImageButton()
        {

            ImgBtnExport.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/DataList/export.gif", "DocumentObject");
            ImgBtnDebut.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/DataList/First.gif", "DocumentObject");
            ImgBtnPrés.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Previous.gif", "DocumentObject");
            ImgBtnSuiv.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Next.gif", "DocumentObject");
            ImgBtnFin.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Last.gif", "DocumentObject");
            ImgBtnFilter1.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/FilterNet/ImgFilterMini.gif", "DocumentObject");
            ImgBtnFilter2.ImageUrl = ThemeProvider.GetThemedDivElementUrl("Images/FilterNet/ImgFilterMini.gif", "DocumentObject");
        }

        #region Icon Changes

        /// <summary>
        /// Gets the image icon.
        /// </summary>
        /// <param name="extension">The extension.</param>
        /// <returns></returns>
        public string GetImageIcon(string extension)
        {
            string _icon;
            switch (this.ResolveIcon(extension))
            {
                case IconChoice.PdfIcon:
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Acrobat.gif", "DocumentObject");
                    break;
                
                case IconChoice.XlsIcon:
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Excel.gif", "DocumentObject");
                    break;
                
                case IconChoice.DocIcon:
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Word.gif", "DocumentObject");
                    break;

                case IconChoice.RtfIcon :
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/Word.gif", "DocumentObject");
                    break;

                case IconChoice.ImgIcon:
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/imagelist.gif", "DocumentObject");
                    break;

                case IconChoice.GifIcon:
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/imagelist.gif", "DocumentObject");
                    break;

                default:
                    _icon = ThemeProvider.GetThemedDivElementUrl("Images/DataList/imagelist.gif", "DocumentObject");
                    break;
            }
            return _icon;
        }

        /// <summary>
        /// Resolves the icon.
        /// </summary>
        /// <param name="extension">The extension.</param>
        /// <returns>an ImageICon</returns>
        private IconChoice ResolveIcon(string extension)
        {
            switch (extension)
            {
                case ".pdf": 
                    return IconChoice.PdfIcon;
                
                case ".xls": 
                    return IconChoice.XlsIcon;
         
                case ".doc": 
                    return IconChoice.DocIcon;

                case ".rtf": 
                    return IconChoice.RtfIcon;

                case ".jpg": 
                    return IconChoice.ImgIcon;       

                case ".gif": 
                    return IconChoice.GifIcon;        

                default: 
                    // Unknown extensions and null map to the generic image icon. The match is
                    // case-sensitive, so ".PDF" falls through to the default.
                    return IconChoice.ImgIcon;         
            }
        }

        #endregion

        #endregion 
       
        #region "Object events"

        #region GridView Events

        /// <summary>
        /// Handles the RowDataBound event of the GVDocuments control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.WebControls.GridViewRowEventArgs"/> instance containing the event data.</param>
        protected void GVDocuments_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                if (e.Row.Cells[1].Text != "")
                {
                    // Holds the index of the last data row bound. The download, open and mail
                    // handlers replace it with the index of the row the user clicked.
                    RowIndex = e.Row.RowIndex;
                    GridViewRow rowfunc = e.Row;
                    string path = rowfunc.Cells[3].Text;

                    if (PatientProjectDocumentSource != null)
                    {
                        ImageButton _imgBtnMailing = (ImageButton)e.Row.FindControl("ImgBtnMailing");

                        DataSet _linkedFile = new DataSet();
                        string link = "";
                        _linkedFile = FileOpenTypeBiz.GetLinkedFileBy(path);
                        // Takes the second column of the first row returned. An empty result
                        // throws here.
                        link = _linkedFile.Tables[0].Rows[0].ItemArray.GetValue(1).ToString();
                        DataSet _DSFile = new DataSet();

                        _DSFile = PatientProjectDocumentSource;
                        DataTable _dtblFile = _DSFile.Tables[0];
                        if (_dtblFile != null)
                        {
                            foreach (DataRow _dtrw in _dtblFile.Rows)
                            {
                                if (!(_dtrw["Name"].ToString().Equals(link)))
                                    continue;

                                DataRow _dataRecord = _dtrw;
                                // Builds the expected path as the folder from the dropdown, then
                                // the patient first name, then the linked file name. The mail
                                // button is shown only if that file exists on the server.
                                string expectedFilePath = drpProject.SelectedValue + @"\" + _dataRecord["PatientFirstName"] + @"\" + link;

                                if (File.Exists(expectedFilePath))
                                {
                                    if (_imgBtnMailing != null)
                                        _imgBtnMailing.Visible = true;

                                }
                            }

                            // While building columns, extensions files are not visibles
                            e.Row.Cells[2].Visible = false;
                            e.Row.Cells[4].Visible = false;


                            string extension;
                            extension = e.Row.Cells[2].Text;
                            // Assumes the template cell's control tree puts an ImageButton at
                            // Controls[1].Controls[0]. A different template layout makes this cast
                            // throw.
                            var _ImageButton = (ImageButton)e.Row.Cells[3].Controls[1].Controls[0];
                            _ImageButton.ImageUrl = this.GetImageIcon(extension);
                            string _strTrimPath;
                            _strTrimPath = HttpUtility.JavaScriptStringEncode(path);
                            _ImageButton.OnClientClick = "window.open('" + _strTrimPath + "'," + "'status=yes,menubar=yes,location=yes,directories=yes,scrollbars=yes,resizable=yes,toolbar=yes')";
                        }
                        else
                        {

                            // The icon and click script are set up only when the file in cell 4
                            // exists. Rows for missing files keep the default template.
                            if (file_exist(e.Row.Cells[4].Text))
                            {
                                e.Row.Cells[2].Visible = false;
                                e.Row.Cells[4].Visible = false;

                                string extension;
                                extension = e.Row.Cells[2].Text;
                                ImageButton img = (ImageButton)e.Row.Cells[3].Controls[1].Controls[0];
                                img.ImageUrl = this.GetImageIcon(extension);
                                string _strTrimPath;
                                _strTrimPath = HttpUtility.JavaScriptStringEncode(path);
                                img.OnClientClick = "window.open('" + _strTrimPath + "'," + "'status=yes,menubar=yes,location=yes,directories=yes,scrollbars=yes,resizable=yes,toolbar=yes')";
                            }
                        }
                    }
                    else
                    {

                        if (file_exist(e.Row.Cells[4].Text))
                        {
                            e.Row.Cells[2].Visible = false;
                            e.Row.Cells[4].Visible = false;

                            string extension;
                            extension = e.Row.Cells[2].Text;
                            ImageButton _imgBtnMailing = (ImageButton)e.Row.FindControl("ImgBtnMailing");
                        
                            
                            ImageButton img = (ImageButton)e.Row.Cells[3].Controls[1].Controls[0];
                            img.ImageUrl = this.GetImageIcon(extension);
                            string _strTrimPath;
                            _strTrimPath = HttpUtility.JavaScriptStringEncode(path);
                            img.OnClientClick = "window.open('" + _strTrimPath + "'," + "'status=yes,menubar=yes,location=yes,directories=yes,scrollbars=yes,resizable=yes,toolbar=yes')";
                        }
                    }
                }

            }
        }

        /// <summary>
        /// Handles the Sorting event of the GVDocuments control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.WebControls.GridViewSortEventArgs"/> instance containing the event data.</param>
        protected void GVDocuments_Sorting(object sender, GridViewSortEventArgs e)
        {
            //Retrieve the table from the view state.
            DataSet ds = (TypeOfCaller == DocumentTypeChoice.PATIENT) ? PatientProjectDocumentSource : ViewState["ProjectDocumentSource"] as DataSet;
            // Accepts a missing or empty DataSet and then does nothing, so sorting before any load
            // leaves the grid unchanged.
            DataTable dt = (ds != null && ds.Tables.Count > 0) ? ds.Tables[0] : null;

            if (dt != null)
            {
                //Sort the data.
                dt.DefaultView.Sort = e.SortExpression + " " + ConvertSortDirectionToSql(e.SortDirection);
                GVDocuments.DataSource = dt;
                GVDocuments.DataBind();
            }
        }

        /// <summary>
        /// Handles the RowCommand event of the GVDocuments control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.WebControls.GridViewCommandEventArgs"/> instance containing the event data.</param>
        protected void GVDocuments_RowCommand(object sender, GridViewCommandEventArgs e)
        {
            GridViewRow _commandRow = ((Control)e.CommandSource).NamingContainer as GridViewRow;
            if (_commandRow != null)
                RowIndex = _commandRow.RowIndex;
            switch (e.CommandName)
            {                        
                case "Download":
                    DownloadSelectedFile();
                    break;

                case "Open":
                    OpenSelectedFile();
                    break;
            }
        }

        /// <summary>
        /// Handles the SelectedIndexChanging event of the GVDocuments control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.WebControls.GridViewSelectEventArgs"/> instance containing the event data.</param>
        protected void GVDocuments_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // SelectedIndex is -1 when no row is selected, so the old row is reset only when one
            // exists.
            if (GVDocuments.SelectedIndex > -1)
                GVDocuments.Rows[GVDocuments.SelectedIndex].BackColor = System.Drawing.Color.White;
            GVDocuments.Rows[e.NewSelectedIndex].BackColor = System.Drawing.ColorTranslator.FromHtml("#AEC6CF");
        }
        #endregion
        #region Forms Events
        /// <summary>
        /// Handles the SelectedIndexChanged event of the RbtnDocType control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.EventArgs"/> instance containing the event data.</param>
        protected void RbtnDocType_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (RbtnDocType.SelectedItem != null)
                TypeOfCaller = RbtnDocType.SelectedItem.Value;
            // Reloads the folder list for the new caller type. Load_drpProject already calls
            // LoadDocumentSource, so the next line loads the documents a second time.
            Load_drpProject();
            LoadDocumentSource();
        }

        /// <summary>
        /// Handles the SelectedIndexChanged event of the drpProject control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.EventArgs"/> instance containing the event data.</param>
        protected void drpProject_SelectedIndexChanged(object sender, EventArgs e)
        {
            LoadDocumentSource();
        }

        #endregion

        #region ImageButton Events

        /// <summary>
        /// Handles the Click event of the ImgBtnExport control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnExport_Click(object sender, EventArgs e)
        {
            ExportDocument();
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnDebut control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnDebut_Click(object sender, EventArgs e)
        {
            GVDocuments.PageIndex = 0;
            LoadDocumentSource();
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnPrés control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnPrés_Click(object sender, EventArgs e)
        {
            if (GVDocuments.PageIndex > 0)
                GVDocuments.PageIndex = GVDocuments.PageIndex - 1;
            LoadDocumentSource();
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnSuiv control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnSuiv_Click(object sender, EventArgs e)
        {
            if (GVDocuments.PageIndex < GVDocuments.PageCount - 1)
                GVDocuments.PageIndex = GVDocuments.PageIndex + 1;
            LoadDocumentSource();
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnFin control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFin_Click(object sender, EventArgs e)
        {
            if (GVDocuments.PageCount > 0)
                GVDocuments.PageIndex = GVDocuments.PageCount - 1;
            LoadDocumentSource();
        }

        /// <summary>
        /// Handles the Click event of the ImgBtnFilter1 control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void ImgBtnFilter1_Click(object sender, EventArgs e)
        {
            FilterDoc();
        }

        /// <summary>
        /// Handles the Mailing event of the Row_control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="T:System.Web.UI.ImageClickEventArgs"/> instance containing the event data.</param>
        protected void Row_Mailing(object sender, EventArgs e)
        {
            // The button sits in a cell whose parent is the GridViewRow, so Parent.Parent reaches
            // the row.
            GridViewRow _rows = (GridViewRow)((ImageButton)sender).Parent.Parent;
            RowIndex = _rows.RowIndex;
            string _docMail = _rows.Cells[4].Text;

            DataSet _linkedFile = new DataSet();
            
            _linkedFile = FileOpenTypeBiz.GetLinkedFileBy(_docMail);
            string _link = "";
            _link = _linkedFile.Tables[0].Rows[0].ItemArray.GetValue(1).ToString();
            DataSet _DSFile = new DataSet();
            // Needs PatientProjectDocumentSource to be set. It is only set in patient mode when a
            // row matched, and otherwise Tables throws here.
            _DSFile = PatientProjectDocumentSource;

            DataTable _dtblFile = _DSFile.Tables[0];

            foreach (DataRow _dtrw in _dtblFile.Rows)
            {
                if (!(_dtrw["Name"].ToString().Equals(_link)))
                    continue;

                DataRow _dataRecord = _dtrw;
                string _expectedFilePath = drpProject.SelectedValue + @"\" + _dataRecord["PatientFirstName"] + @"\" + _link;

                if (File.Exists(_expectedFilePath))
                {
                    FileInfo _info = new FileInfo(_expectedFilePath);
                    StringDictionary _dico = new StringDictionary();
                    _dico.Add("DocumentType", MosaicCommonBase.MailObjectType.Document);
                    _dico.Add("Name", _dataRecord["Name"].ToString());
                    _dico.Add("CompletedName", _dataRecord["CompletedName"].ToString());

                    // Empty when there is no patient or no mail row. The null check below never
                    // rejects an empty string.
                    string _toAddrs = this.FindPatientMailing(_dico);

                        
                    if (_info.Exists)
                    {                                        
                        SydaVio.Web.DockControls.MosaicEmailSender _mosaicSender = new SydaVio.Web.DockControls.MosaicEmailSender();
                        if (_toAddrs != null)
                        {
                            _mosaicSender.To = _toAddrs;
                            _mosaicSender.Attach.Add(_expectedFilePath);
                            _mosaicSender.Dico = _dico;
                            // Passes the parent of this user control as the calling control.
                            _mosaicSender.CallingControl = this.Parent;
                            _mosaicSender.InvokeOpenOutlookApp();
                        }
                    }
                }
            }
        }

        #endregion

        #endregion

        #region "Document Querys"

        /// <summary>
        /// Filters the document.
        /// </summary>
        private void FilterDoc()
        {
            if (ProjectDocumentSource != null)
            {
                CommonBiz _bizCommon = new CommonBiz();
                DataSet _dataSet = new DataSet();
                _dataSet = _bizCommon.LoadDocumentsByCallerType(TypeOfCaller, SelectedRefMastTypeId, SelectedActivityId, PatientId);
                DataTable _dtblQuery = _dataSet.Tables[0];

                // The NUM_RDO and NUM_RDY columns are added empty, so comparisons against them
                // match only if values are filled in elsewhere.
                DataColumn _dtclm1 = _dtblQuery.Columns.Add("NUM_RDO", Type.GetType("System.Int32"));
                DataColumn _dtclm2 = _dtblQuery.Columns.Add("NUM_RDY", Type.GetType("System.Int32"));
                DataView _dtbvw = new DataView(_dtblQuery);

                if (TxtFilterDoc.Text != "")
                {
                    // Wildcard and bracket characters are wrapped in brackets and single quotes
                    // are doubled, so typed text is matched literally inside the quoted LIKE
                    // pattern.
                    string _likeText = EscapeFilterLikeValue(TxtFilterDoc.Text);
                    string _likeFilter = "NUMERO_DOC LIKE '%" + _likeText + "%' OR FILE_NAME_DOC LIKE '%" + _likeText
                    + "%' OR DELIVERABLE_NAME LIKE '%" + _likeText + "%'";
                    int _filterNumber;
                    if (Int32.TryParse(TxtFilterDoc.Text, out _filterNumber))
                    {
                        // Reads the year from the short-date string at characters 6 to 9, which
                        // assumes a dd/MM/yyyy style culture. On 15/03/2024 with filter 2,
                        // _intNum1 is 2022.
                        int _intNum1 = (Int32.Parse(DateTime.Today.ToShortDateString().Substring(6, 4)) - _filterNumber);
                        // A numeric filter matches several rules combined with OR: the document
                        // year is at most the current year minus the number, or NUM_RDY or NUM_RDO
                        // equals the number, or the text appears in any of the three LIKE columns.
                        // AND binds tighter than OR in DataView filter expressions.
                        _dtbvw.RowFilter = "YEAR_DOC <= " + _intNum1 + " AND RBT_RDO = 'O' AND RBT_RDY = 'O' OR RBT_RDO = 'O' AND NUM_RDY = " + _filterNumber
                        + " OR NUM_RDO = " + _filterNumber + " AND RBT_RDY = 'O' OR " + _likeFilter;
                    }
                    else
                    {
                        _dtbvw.RowFilter = _likeFilter;
                    }
                    TxtFilterDoc.Text = "";
                }
                else
                {
                    _dtbvw.RowFilter = "";
                    if (GVDocuments.DataSource != null)
                    {
                        GVDocuments.DataSource = null;
                    }
                }
                GVDocuments.PageIndex = 0;
                // With filter text the grid is bound to the filtered view; otherwise
                // LoadDocumentSource reloads the data, clears TxtFilterDoc and rebinds the grid.
                if (_dtbvw.RowFilter != "")
                {
                    GVDocuments.DataSource = _dtbvw;
                    GVDocuments.DataBind();
                }
                else
                {
                    LoadDocumentSource();
                }
            }
        }    

        /// <summary>
        /// Escapes a value used inside a LIKE clause of a row filter.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <returns>the escaped value</returns>
        private string EscapeFilterLikeValue(string value)
        {
            StringBuilder _escaped = new StringBuilder(value.Length);
            foreach (char _character in value)
            {
                // The characters '*' and '%' are wildcards in DataView LIKE, and '[' and ']'
                // delimit escapes. Wrapping each one in brackets makes it match itself, so "50%"
                // becomes "50[%]".
                if (_character == '*' || _character == '%' || _character == '[' || _character == ']')
                    _escaped.Append('[').Append(_character).Append(']');
                else if (_character == '\'')
                    _escaped.Append("''");
                else
                    _escaped.Append(_character);
            }
            return _escaped.ToString();
        }


        #endregion

        #region "Document Export"

        /// <summary>
        /// Exports the document.
        /// </summary>
        private void ExportDocument()
        {
            // Export runs only when the grid currently shows rows, and it exports what is
            // rendered.
            if (GVDocuments.Rows.Count != 0)
            {
                DataSet _projectDetailDS = DocumentManagement.ProjectDetail(SelectedActivityId);

                string _projectName = _projectDetailDS.Tables[0].Rows[0].ItemArray.GetValue(1).ToString();
                string _projectNumber = _projectDetailDS.Tables[0].Rows[0].ItemArray.GetValue(0).ToString();

                // The export path and file name are built from the project number and name in the
                // first row of ProjectDetail, with the number in column 0 and the name in column
                // 1. An empty result throws.
                string _filePath = @"DocsInWordForMerge/PROJETS/" + _projectNumber + "_" + _projectName + @"/" + _projectNumber + "_" + _projectName + "_Location";
                string _fileName = _projectNumber + "_" + _projectName + "_Location" + ".xls";

                ExcelApplication.exportGridViewToExcel(GVDocuments, _filePath, _fileName);

                DownloadFile(_filePath, _fileName);

                TxtFilterDoc.Text = "";
            }
        }

        #endregion

        #region Private Members

        /// <summary>
        /// Converts SortDirection To Sql.
        /// </summary>
        /// <param name="sortDirection">SortDirection object</param>
        /// <returns>converted string value</returns>
        private string ConvertSortDirectionToSql(SortDirection sortDirection)
        {
            string newSortDirection = String.Empty;
            switch (sortDirection)
            {
                case SortDirection.Ascending:
                    newSortDirection = "ASC";
                    break;

                case SortDirection.Descending:
                    newSortDirection = "DESC";
                    break;
            }
            // Returns an empty string for any other value, which leaves the sort expression with
            // no direction, meaning ascending.
            return newSortDirection;
        }

        /// <summary>
        /// Checks if a file exists.
        /// </summary>
        /// <param name="path">The path.</param>
        /// <returns>the answer</returns>
        private bool file_exist(string path)
        {
            bool _result = true;
            if (!File.Exists(path))
            {
                _result = false;
            }
            return _result;
        }

        #endregion

        #region Mailing Methods
        private string FindPatientMailing(StringDictionary _dico)
        {
            string retour = "";
            CommonBiz _commonBiz = new CommonBiz();

            int patientId = this.PatientId;

            // A PatientId of 0 is the unset default, so no lookup is done.
            if (patientId != 0)
            {
                DataSet ds = _commonBiz.GetPatientMailById(patientId);

                if (ds.Tables.Count != 0)
                {
                    DataTable dt = ds.Tables[0];

                    foreach (DataRow line in dt.Rows)
                    {
                        if (this.PatientProjectDocumentSource == null)
                        {
                            retour = "";
                        }
                        else
                        {
                            // Uses the stored RowIndex row, which the mail handler sets to the clicked row, to find
                            // the file name. A patient is chosen when the file exists under their
                            // first-name folder, and a later match overwrites an earlier one.
                            GridViewRow row = GVDocuments.Rows[RowIndex];
                            string filename = row.Cells[1].Text;
                            string path = drpProject.SelectedValue + @"\" + line["FirstName"] + @"\" + filename;
                            if (File.Exists(path))
                            {
                                retour = line["Mail"].ToString();
                            }
                        }
                    }

                    // Falls back to the first mail address when no patient folder contains the
                    // file.
                    if (retour == "" && dt.Rows.Count > 0)
                    {
                        retour = dt.Rows[0]["Mail"].ToString();
                    }
                }
            }

            return retour;
        }
        #endregion
    }
}
