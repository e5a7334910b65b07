/*
 * Lets a popup page upload a document into a per-project folder under the site's upload area. On
 * first load it copies the project code and document type from the query string into
 * session-backed properties and fills the confidentiality drop-down. For patient documents it
 * lists the project's patients and shows the upload box only when there are any. Save joins the
 * confidentiality choice, document type, project or patient code and the uploaded name with '@'
 * into a file name, checks that the paths stay inside the upload root, saves the file, records its
 * name in session and reloads the opener window; Cancel closes the popup.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using ASP;
using System.Data.OleDb;

namespace Modules.Projects.Controls
{
    public partial class Modules_Projects_Controls_DocumentNew : System.Web.UI.UserControl
    {
        protected global::System.Web.UI.WebControls.Panel PnlNewDocument;
        protected global::System.Web.UI.WebControls.Panel PnlMenu;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnSave;
        protected global::System.Web.UI.WebControls.ImageButton ImgBtnCancel;
        protected global::System.Web.UI.WebControls.Panel PnlDocument;
        protected global::System.Web.UI.WebControls.Label LblConfident;
        protected global::System.Web.UI.WebControls.DropDownList DrpConfident;
        protected global::System.Web.UI.WebControls.Label LblPatient;
        protected global::System.Web.UI.WebControls.DropDownList DrpPatient;
        protected global::System.Web.UI.WebControls.Label Lbldoc;
        protected global::System.Web.UI.WebControls.FileUpload Doc;
        protected global::System.Web.UI.WebControls.Panel PnlDetail;
        protected global::System.Web.UI.WebControls.Label LblDetail;

        protected ProfileCommon Profile
        {
            get
            {
                return (ProfileCommon)this.Context.Profile;
            }
        }

        protected global_asax ApplicationInstance
        {
            get
            {
                return (global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Kept in session so the value survives postbacks, when the query string is no longer
        /// read; it returns an empty string when unset, and every instance in the same session
        /// shares the key.
        /// </summary>
        public string ProjectCode
        {
            get
            {
                if (Session["N_ProjectCode"] != null) { return Session["N_ProjectCode"].ToString(); }
                return "";
            }
            set { Session["N_ProjectCode"] = value; }
        }

        /// <summary>
        /// Also session-backed; only "PROJECT" and "PATIENT" lead to a save.
        /// </summary>
        public string DocType
        {
            get
            {
                if (Session["N_DocType"] != null) { return Session["N_DocType"].ToString(); }
                return "";
            }
            set { Session["N_DocType"] = value; }
        }

        protected void Page_Load(object sender, EventArgs e)
        {
            // Reset on every request, postbacks included, so the label always shows the
            // required-field message in white.
            LblDetail.Text = Resources.Messages.MsgRequiredField;
            LblDetail.ForeColor = System.Drawing.Color.White;
            // Add relief
            AddSabierToControls();
            // Query string values are read only on the first request; postbacks rely on the values
            // already stored in session.
            if (!IsPostBack)
            {
                InitializeGlobalisation();
                Objects.Commun.Commun.FillDrp("OUINON", DrpConfident, Profile.Culture);

                if (Request.QueryString["ProjectCode"] != null)
                {
                    ProjectCode = Request.QueryString["ProjectCode"].ToString();
                }
                if (Request.QueryString["DocType"] != null)
                {
                    DocType = Request.QueryString["DocType"].ToString();
                }
                // Patient upload
                if (DocType == "PATIENT")
                {
                    LblPatient.Visible = true;
                    DrpPatient.Visible = true;
                    FillDrp();
                    // With no patients the upload box is hidden, so no patient document can be
                    // posted.
                    if (DrpPatient.Items.Count != 0) { Doc.Visible = true; }
                    else {  Doc.Visible = false; }
                }
                else
                {
                    LblPatient.Visible = false;
                    DrpPatient.Visible = false;
                }
            }
        }

        // Add relief to control
        private void AddSabierToControls()
        {
            Objects.Commun.Commun.AddSurvol(ImgBtnCancel);
            Objects.Commun.Commun.AddSurvol(ImgBtnSave);
        }
      
        // Init texts
        private void InitializeGlobalisation()
        {
            LblPatient.Text = Resources.Projects.LblPatient;
            Lbldoc.Text = Resources.Projects.LblDocument;
            LblConfident.Text = Resources.Projects.LblConfidentielleDoc;

        }

        // Fill drp
        private void FillDrp()
        {
            List<Objects.Projects.Patient> projectlist = new List<Objects.Projects.Patient>();

            DrpPatient.Items.Clear();
            // Each patient code is used as both item text and value, so the selected value goes
            // straight into the saved file name.
            projectlist = BLL.ProjectManager.PatientList("ProjectCode", ProjectCode, Profile.Culture);

            foreach (Objects.Projects.Patient p in projectlist)
            {
                DrpPatient.Items.Add(new ListItem(p.PatientCode, p.PatientCode));
            }
        }
        
        // Save document
        protected void ImgBtnSave_Click(object sender, ImageClickEventArgs e)
        {
            // PostedFile is null or empty when nothing was chosen; then nothing is saved, nothing
            // is written back and the popup stays open.
            int fileSize = Doc.PostedFile != null ? Doc.PostedFile.ContentLength : 0;
            if (fileSize != 0 && !IsServerExecutable(Doc.FileName))
            {
                // Session["SitePath"] must already be set, otherwise ToString throws.
                string rootfile = "/" + Session["SitePath"].ToString() + "/Upload/Doc";
                string rootdocument = HttpContext.Current.Server.MapPath(rootfile);
                string projectFolder = rootdocument + @"\" + ProjectCode;
                // ProjectCode comes from the query string, so a value such as "..\x" could resolve
                // outside the upload root; the save is then dropped without any message.
                if (!IsInsideFolder(rootdocument, projectFolder))
                {
                    return;
                }
                // Create project directory
                if (!System.IO.Directory.Exists(rootdocument + @"\" + ProjectCode))
                {
                    System.IO.Directory.CreateDirectory(rootdocument + @"\" + ProjectCode);
                }
                //Save document project
                if (DocType == "PROJECT")
                {
                    // Example: confidentiality value "1", project "P01" and upload "my_doc.pdf"
                    // give "1@PROJECT@P01@my-doc.pdf" inside the P01 folder; underscores become
                    // hyphens.
                    string projectFile = rootdocument + "\\" + ProjectCode + "\\" + DrpConfident.SelectedValue + "@" + DocType + "@" + ProjectCode + "@" + Doc.FileName.Replace("_", "-");
                    // The uploaded name and the drop-down value also feed the path, so the full
                    // file path is checked against the project folder as well.
                    if (!IsInsideFolder(projectFolder, projectFile))
                    {
                        return;
                    }
                    Doc.SaveAs(projectFile);
                    // These keys carry the saved name and patient to the opener page; the patient
                    // key is cleared for project documents.
                    Session["DocumentSelectedNameKey"] = Doc.FileName.Replace("_", "-");
                    Session["DocumentSelectedPatientKey"] = "";
                }
                else if (DocType == "PATIENT" && DrpPatient.Items.Count != 0)
                {
                    string patientFile = rootdocument + "\\" + ProjectCode + "\\" + DrpConfident.SelectedValue + "@" + DocType + "@" + DrpPatient.SelectedValue + "@" + Doc.FileName.Replace("_", "-");
                    if (!IsInsideFolder(projectFolder, patientFile))
                    {
                        return;
                    }
                    Doc.SaveAs(patientFile);
                    Session["DocumentSelectedNameKey"] = Doc.FileName.Replace("_", "-");
                    Session["DocumentSelectedPatientKey"] = DrpPatient.SelectedValue;
                }
               
                // Runs even when DocType matched neither branch and nothing was saved; it reloads
                // the opener by reassigning its location.
                Response.Write("<body><script>window.opener.location=window.opener.location;</script></body>");
            }
        }

        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            Response.Write("<body><script>window.close();</script></body>");
        }

        // Check that a path stays within a base folder
        private static bool IsInsideFolder(string baseFolder, string path)
        {
            // The trailing separator stops a sibling folder from matching by prefix: with base
            // "C:\Doc", the path "C:\Doc2\a" fails because it does not start with "C:\Doc\".
            string basePath = System.IO.Path.GetFullPath(baseFolder).TrimEnd('\\', '/') + System.IO.Path.DirectorySeparatorChar;
            string fullPath = System.IO.Path.GetFullPath(path);
            // The comparison ignores case, as Windows paths do.
            return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase);
        }

        // Check whether a file name has an extension the web server could run
        private static bool IsServerExecutable(string fileName)
        {
            string[] blocked = { ".asp", ".aspx", ".asa", ".asax", ".ascx", ".ashx", ".asmx", ".axd", ".cer", ".cdx", ".config", ".cshtml", ".vbhtml", ".master", ".svc", ".soap", ".rem", ".shtml", ".shtm", ".stm", ".idc", ".exe", ".dll", ".php", ".pl", ".cgi" };
            // Trailing dots and spaces are trimmed because Windows drops them when saving, so
            // "x.aspx. " is checked as ".aspx". A name with no extension yields "", which is not
            // in the list.
            string extension = System.IO.Path.GetExtension(fileName.TrimEnd('.', ' '));
            return Array.IndexOf(blocked, extension.ToLowerInvariant()) >= 0;
        }

    }

}
