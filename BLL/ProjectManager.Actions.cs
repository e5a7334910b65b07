/*
 * Business-layer methods on ProjectManager cover three areas: a project's action definitions,
 * uploaded project documents kept on disk, and questions with their choices. Action and question
 * readers ask ProjectProvider.Instance for a DataSet, copy each row into objects, and turn codes
 * into culture-specific labels through CommunManager reference lookups. Write methods pass object
 * fields to the provider, then record a trace through Commun.CreateTrace, built from resource
 * labels and the caller's object. Document methods find the upload root from the session's
 * SitePath through Server.MapPath, and each per-project folder on disk is resolved through
 * DocumentsProjectFolder, which rejects codes that lead outside that root. Document methods and
 * most question methods need a live HttpContext for the session, server, profile or user.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Data;

using Providers = Privetec.Providers;

namespace BLL
{
    /// <summary>
    /// Project manager
    /// </summary>
    public partial class ProjectManager
    {
        #region 2.01 Referentiel mouvement des actions

        #region BLL
        #region ActionGet
        /// <summary>
        /// Allow to get detail about actions for timers
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="projectCode">projectCode</param>
        /// <param name="actionCode">action code</param>
        /// <param name="culture">culture</param>
        /// <returns>Action object</returns>
        public static Objects.Projects.ActionBelvonia ActionGet(string mode, string projectCode, string actionCode, string culture)
        {
            // With no table at all this blank instance is returned too, so callers never receive
            // null.
            Objects.Projects.ActionBelvonia objAction = new Objects.Projects.ActionBelvonia();
            DataSet dsActions = new DataSet();
            string formTypeLabel = "";


            // Read once per call and prefixed to every FormCode below. For example, a prefix P and
            // FormCode 12 give FormLabel "P 12".
            formTypeLabel = CommunManager.ParametersGet("Code", "04").Value;

            // The provider is handed the empty DataSet and its return value replaces the local, so
            // the tables read below are the ones it returns.
            dsActions = Privetec.Providers.ProjectProvider.Instance.ActionsGet(mode, dsActions, projectCode, actionCode);

            // The provider may return a DataSet with no tables, which leaves the default object
            // untouched.
            if (dsActions.Tables.Count > 0)
            {
                // When several rows come back, each one overwrites the previous, so only the last
                // row's values are returned. With no rows, a blank ActionBelvonia is returned instead
                // of null.
                foreach (DataRow dr in dsActions.Tables[0].Rows)
                {
                    objAction.GenerationTypeCode = dr["GenerationTypeCode"].ToString();
                    objAction.ActionCode = dr["ActionCode"].ToString();
                    objAction.ProjectCode = dr["ProjectCode"].ToString();
                    objAction.ActionLabel = dr["ActionLabel"].ToString();
                    objAction.Comment = dr["Comment"].ToString();

                    // ToString on a DBNull value gives an empty string, so a null sequence is
                    // stored as 0 here rather than passed to Convert.ToInt32.
                    if (!string.IsNullOrEmpty(dr["SequenceAction"].ToString()))
                    {
                        objAction.SequenceAction = Convert.ToInt32(dr["SequenceAction"].ToString());
                    }
                    else { objAction.SequenceAction = 0; }

                    objAction.FormCode = dr["FormCode"].ToString();
                    objAction.FormLabel = formTypeLabel + " " + objAction.FormCode;
                    objAction.TimingFrequencyCode = dr["TimingFrequencyCode"].ToString();
                    // Frequency labels come from the FREQUENCYTIMING reference list in the
                    // caller's culture.
                    objAction.TimingFrequencyLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.TimingFrequencyCode, "FREQUENCYTIMING", culture);

                    objAction.ActivityFlagCode = dr["ActivityFlagCode"].ToString();
                    // Both flag codes are looked up in the same OUINON list.
                    objAction.ActivityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.ActivityFlagCode, "OUINON", culture);
                    objAction.EchantillonFlagCode = dr["EchantillonFlagCode"].ToString();
                    objAction.EchantillonFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.EchantillonFlagCode, "OUINON", culture);
                    objAction.TimingModeCode = dr["TimingModeCode"].ToString();

                    // Unlike SequenceAction there is no else branch, so an empty deadline leaves
                    // the property as it was.
                    if (!string.IsNullOrEmpty(dr["TimingDeadLineCode"].ToString()))
                    {
                        objAction.TimingDeadLineCode = Convert.ToInt32(dr["TimingDeadLineCode"].ToString());
                    }

                    objAction.RoleSourceCode = dr["RoleSourceCode"].ToString();
                    // After the role codes, labels are resolved. The timing-mode label uses this
                    // action's TimingFrequencyCode as the reference list name, so it depends on
                    // the frequency read above.
                    objAction.RoleDestinationCode = dr["RoleDestinationCode"].ToString();

                    // Libelles
                    objAction.TimingModeLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.TimingModeCode, objAction.TimingFrequencyCode, culture);
                    objAction.RoleSourceLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.RoleSourceCode, "ROLE", culture);
                    objAction.RoleDestinationLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.RoleDestinationCode, "ROLE", culture);

                    //dates et users
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        // Dates are set only when the column is not null; otherwise the property
                        // keeps the value ActionBelvonia starts with.
                        objAction.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }

                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objAction.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }

                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objAction.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }

                    // A null user column becomes an empty string through ToString.
                    objAction.CreatedBy = dr["CreatedBy"].ToString();
                    objAction.ModifiedBy = dr["ModifiedBy"].ToString();

                }
            }

            // All values have already been copied into the object, so nothing returned refers to
            // the DataSet's rows.
            dsActions.Clear();
            dsActions.Dispose();

            return objAction;

        }
        #endregion

        #region ActionsList (Liste générique)
        ///List of actions for the calendar
        /// <summary>
        /// Allow to get on a list the actions to done in the BELVONIA
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="projectCode">The project code</param>
        /// <param name="timingFrequencyCode">timingFrequencyCode</param>
        /// <param name="culture">culture</param>
        /// <returns>List</returns>
        public static List<Objects.Projects.ActionBelvonia> ActionsList(string mode, string projectCode, string timingFrequencyCode, string culture)
        {
            // Builds one object per row, in provider order, unlike ActionGet, which keeps only the
            // last row.
            DataSet dsActions = new DataSet();

            // The same provider call feeds the DataTable overload below; only the shaping of the
            // result differs.
            dsActions = Privetec.Providers.ProjectProvider.Instance.ActionsList(mode, dsActions, projectCode, timingFrequencyCode);

            List<Objects.Projects.ActionBelvonia> listActions = new List<Objects.Projects.ActionBelvonia>();
            Objects.Projects.ActionBelvonia objAction;
            string formTypeLabel = "";

            // Fetched once, not per row, and shared by every FormLabel in the list.
            formTypeLabel = CommunManager.ParametersGet("Code", "04").Value;

            if (dsActions.Tables.Count > 0)
            {
                foreach (DataRow dr in dsActions.Tables[0].Rows)
                {
                    // A fresh instance per row keeps list entries independent, so unset fields
                    // fall back to ActionBelvonia defaults rather than to the previous row.
                    objAction = new Objects.Projects.ActionBelvonia();

                    objAction.GenerationTypeCode = dr["GenerationTypeCode"].ToString();
                    objAction.ActionCode = dr["ActionCode"].ToString();
                    objAction.ProjectCode = dr["ProjectCode"].ToString();
                    objAction.ActionLabel = dr["ActionLabel"].ToString();
                    objAction.Comment = dr["Comment"].ToString();

                    // Empty or null sequence becomes 0, as in ActionGet.
                    if (!string.IsNullOrEmpty(dr["SequenceAction"].ToString()))
                    {
                        objAction.SequenceAction = Convert.ToInt32(dr["SequenceAction"].ToString());
                    }
                    else { objAction.SequenceAction = 0; }

                    objAction.FormCode = dr["FormCode"].ToString();
                    objAction.FormLabel = formTypeLabel + " " + objAction.FormCode;

                    objAction.TimingModeCode = dr["TimingModeCode"].ToString();

                    // With no deadline the property stays at the new object's default.
                    if (!string.IsNullOrEmpty(dr["TimingDeadLineCode"].ToString()))
                    {
                        objAction.TimingDeadLineCode = Convert.ToInt32(dr["TimingDeadLineCode"].ToString());
                    }

                    objAction.RoleSourceCode = dr["RoleSourceCode"].ToString();
                    objAction.RoleDestinationCode = dr["RoleDestinationCode"].ToString();
                    objAction.TimingFrequencyCode = dr["TimingFrequencyCode"].ToString();
                    // The label lookups match ActionGet, with the caller's culture.
                    objAction.TimingFrequencyLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.TimingFrequencyCode, "FREQUENCYTIMING", culture);
                    objAction.ActivityFlagCode = dr["ActivityFlagCode"].ToString();
                    objAction.ActivityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.ActivityFlagCode, "OUINON", culture);
                    objAction.EchantillonFlagCode = dr["EchantillonFlagCode"].ToString();
                    objAction.EchantillonFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.EchantillonFlagCode, "OUINON", culture);

                    // Libelles
                    objAction.TimingModeLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.TimingModeCode, objAction.TimingFrequencyCode, culture);
                    // The timing-mode label on the preceding line is looked up with the frequency
                    // code as the list name, so TimingFrequencyCode must be read before it.
                    objAction.RoleSourceLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.RoleSourceCode, "ROLE", culture);
                    objAction.RoleDestinationLabel = CommunManager.ReferencesGetLabel("KeyCode", objAction.RoleDestinationCode, "ROLE", culture);

                    //dates et users
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        // Null dates stay unset, as in ActionGet.
                        objAction.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }

                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objAction.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }

                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objAction.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }

                    objAction.CreatedBy = dr["CreatedBy"].ToString();
                    objAction.ModifiedBy = dr["ModifiedBy"].ToString();

                    // The row is added only after all fields and labels are filled.
                    listActions.Add(objAction);
                }
            }

            // The list holds copied values only, so the DataSet can be released here.
            dsActions.Clear();
            dsActions.Dispose();

            // An empty list, never null, when the provider returns no table or no rows.
            return listActions;
        }
        #endregion

        #region ActionsList (Liste spécifique)
        ///List of actions for a grid list
        /// <summary>
        /// Allow to get on a datatable the actions to done in the BELVONIA
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="projectCode">The project code</param>
        /// <param name="timingFrequencyCode">timingFrequencyCode</param>
        /// <returns>List</returns>
        public static DataTable ActionsList(string mode, string projectCode, string timingFrequencyCode)
        {
            // Gives the raw provider columns for a grid, with no label lookups and no culture.
            DataSet dsActions = new DataSet();
            DataTable dtbResult = new DataTable();

            dsActions = Privetec.Providers.ProjectProvider.Instance.ActionsList(mode, dsActions, projectCode, timingFrequencyCode);

            if (dsActions.Tables.Count > 0)
            {
                // Merge copies the first table's schema and rows into dtbResult; any further
                // tables are ignored.
                dtbResult.Merge(dsActions.Tables[0]);
            }

            // With no table from the provider this is an empty table with no columns.
            return dtbResult;
        }
        #endregion

        #region ActionsInsert
        /// <summary>
        /// Insert new action
        /// </summary>
        /// <param name="objAction">action belvonia</param>
        public static void ActionsInsert(string mode, Objects.Projects.ActionBelvonia objAction)
        {
            // The action's fields are passed in the provider's positional order. Insert sends
            // CreatedDate and CreatedBy as well as the modified fields and LastUpdate.
            Privetec.Providers.ProjectProvider.Instance.ActionsInsert(mode,
                objAction.ProjectCode, objAction.ActionCode, objAction.ActionLabel, objAction.SequenceAction, objAction.Comment,
                objAction.FormCode, objAction.TimingModeCode, objAction.TimingDeadLineCode, objAction.RoleSourceCode,
                objAction.RoleDestinationCode, objAction.GenerationTypeCode, objAction.TimingFrequencyCode, objAction.ActivityFlagCode,
                objAction.EchantillonFlagCode, objAction.CreatedDate, objAction.CreatedBy, objAction.ModifiedDate, objAction.ModifiedBy,
                objAction.LastUpdate);

            // The trace text mixes labels (timing mode, form, roles) with raw codes (deadline,
            // active and sample flags). The labels are not looked up here, so the caller must fill
            // them for a readable trace.
            string details = Resources.Projects.LblTimingModeLabel + " :" + objAction.TimingModeLabel + ", " + Resources.Projects.LblForm + " :" + objAction.FormLabel + ", "
                + Resources.Projects.LblActionlabel + " :" + objAction.ActionLabel + ", " + Resources.Projects.LblRoleSourceLabel + " :" + objAction.RoleSourceLabel + ", "
                + Resources.Projects.LblRoleDestinationLabel + " :" + objAction.RoleDestinationLabel + ", " + Resources.Projects.LblTimingDeadLineLabel + " :" + objAction.TimingDeadLineCode
                + ", " + Resources.Projects.LblComment + " :" + objAction.Comment + ", " + Resources.Projects.LblActive + " :" + objAction.ActivityFlagCode + ", "
                + Resources.Projects.LblEchantillonFlagLabel + " :" + objAction.EchantillonFlagCode;

            // The first argument "1" is shared by the action insert, update and delete traces; the
            // second argument differs for each ("5", "2", "1"). The project code, form code and
            // action code tie the trace to the record.
            Objects.Commun.Commun.CreateTrace("1", "5", details, objAction.ProjectCode, "", objAction.FormCode, objAction.ActionCode);
        }
        #endregion

        #region ActionsUpdate
        /// <summary>
        /// Update action
        /// </summary>
        /// <param name="objAction">action belvonia</param>
        public static void ActionsUpdate(string mode, Objects.Projects.ActionBelvonia objAction)
        {
            // Unlike insert, the update call takes no CreatedDate or CreatedBy arguments, only the
            // editable fields, the modified fields and LastUpdate.
            Privetec.Providers.ProjectProvider.Instance.ActionsUpdate(mode,
            objAction.ProjectCode, objAction.ActionCode, objAction.ActionLabel, objAction.SequenceAction, objAction.Comment,
            objAction.FormCode, objAction.TimingModeCode, objAction.TimingDeadLineCode, objAction.RoleSourceCode,
            objAction.RoleDestinationCode, objAction.GenerationTypeCode, objAction.TimingFrequencyCode, objAction.ActivityFlagCode,
            objAction.EchantillonFlagCode, objAction.ModifiedDate, objAction.ModifiedBy, objAction.LastUpdate);

            // The update trace records only the form label and the two flag labels, not the other
            // changed fields.
            string details = Resources.Projects.LblForm + " :" + objAction.FormLabel + ", " + Resources.Projects.LblActive + " :" + objAction.ActivityFlagLabel + ", "
                + Resources.Projects.LblEchantillonFlagLabel + " :" + objAction.EchantillonFlagLabel;

            // Same first argument as the insert trace, with "2" as the second.
            Objects.Commun.Commun.CreateTrace("1", "2", details, objAction.ProjectCode, "", objAction.FormCode, objAction.ActionCode);
        }
        #endregion

        #region ActionsDelete
        /// <summary>
        /// Delete action
        /// </summary>
        /// <param name="objAction">action belvonia</param>
        public static void ActionsDelete(string mode, Objects.Projects.ActionBelvonia objAction)
        {
            // Only ProjectCode and ActionCode are sent; every other field of objAction is used
            // just for the trace text.
            Privetec.Providers.ProjectProvider.Instance.ActionsDelete(mode,
            objAction.ProjectCode, objAction.ActionCode);

            // Built after the delete from the caller's object, so the labels must already be set,
            // for example by loading the action with ActionGet first.
            string details = Resources.Projects.LblTimingModeLabel + " :" + objAction.TimingModeLabel + ", " + Resources.Projects.LblForm + " :" + objAction.FormLabel + ", "
                + Resources.Projects.LblActionlabel + " :" + objAction.ActionLabel + ", " + Resources.Projects.LblRoleSourceLabel + " :" + objAction.RoleSourceLabel + ", "
                + Resources.Projects.LblRoleDestinationLabel + " :" + objAction.RoleDestinationLabel + ", " + Resources.Projects.LblActive + " :" + objAction.ActivityFlagLabel + ", "
                + Resources.Projects.LblEchantillonFlagLabel + " :" + objAction.EchantillonFlagLabel;

            // Same first argument as the other action traces, with "1" as the second.
            Objects.Commun.Commun.CreateTrace("1", "1", details, objAction.ProjectCode, "", objAction.FormCode, objAction.ActionCode);
        }
        #endregion

        #region ActionsCount
        ///Test action existing
        /// <summary>
        /// Allow to test the labels existing
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="projectCode">The project code</param>
        /// <param name="actionCode">actionCode</param>
        /// <param name="actionLabel">actionLabel</param>
        /// <returns>bool</returns>
        public static bool ActionsCount(string mode, string projectCode, string actionCode, string actionLabel)
        {
            // Stays false when the provider returns no table.
            DataSet dsActions = new DataSet();
            DataRow dr;
            bool count = false;

            // The provider matches on project code, action code and label together, depending on
            // mode.
            dsActions = Privetec.Providers.ProjectProvider.Instance.ActionsCount(mode, dsActions, projectCode, actionCode, actionLabel);

            if (dsActions.Tables.Count != 0)
            {
                // Only the first row of the first table is read.
                dr = dsActions.Tables[0].Rows[0];
                // Compared as text: only exactly "0" means absent. Any other value, including an
                // empty string from a null count, returns true.
                if (dr["Count"].ToString()=="0")
                {
                    count = false;
                }
                else
                {
                    count = true;
                }
            }
            return count;
        }
        #endregion
        #endregion

        #endregion

        #region 4.01 Documents du Projet, CDM, ...

        #region 4.01.01 Documents du projet

        #region DocumentsList
        /// <summary>
        /// Allow to list projet's documents
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="projectCode">project code</param>
        /// <param name="typeDoc">type doc</param>
        /// <param name="user">user</param>
        /// <param name="culture">culture</param>
        /// <returns>List</returns>
        public static List<Objects.Projects.Document> DocumentsList(string mode, string projectCode, string typeDoc,string user,string culture)
        {
            // Default access level "0" applies when the user lookup finds no UserName, so unknown
            // users see only documents whose access code is "0".
            string accesCode = "0";
            Objects.Users.User objUser = new Objects.Users.User();
            // Users are looked up by UserName with the caller's culture.
            objUser = UserManager.UsersGet("UserName", user, culture);

            if (!string.IsNullOrEmpty(objUser.UserName))
            {
                accesCode = objUser.AccesCode;
                
            }

            List<Objects.Projects.Document> listDocs = new List<Objects.Projects.Document>();

            // Web-relative path of the upload root. It is also the prefix of every document's
            // Path, which the typeDoc filter below searches.
            string webServicePath = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Doc";

            string rootFolder = HttpContext.Current.Server.MapPath(webServicePath);

            // A missing upload root is not created; an empty list is returned.
            if (System.IO.Directory.Exists(rootFolder) == false)
            {
                return listDocs;
            }

            // Null here means projectCode resolves to the root itself or to somewhere outside it.
            string projectFolder = DocumentsProjectFolder(rootFolder, projectCode);

            if (projectFolder == null)
            {
                return listDocs;
            }

            // The first listing for a project creates its folder and returns an empty list, since
            // a new folder has no files.
            if (System.IO.Directory.Exists(projectFolder) == false)
            {
                System.IO.Directory.CreateDirectory(projectFolder);
                return listDocs;
            }

            // GetFiles is not recursive, so files in subfolders of the project folder are not
            // listed.
            string[] arrFileNames = System.IO.Directory.GetFiles(projectFolder);

            for (int i = 0; i < arrFileNames.Length; i++)
            {
                Objects.Projects.Document objDoc = new Objects.Projects.Document();

                // DocumentsGet reads the access code, the display name and, for PATIENT, the
                // patient code from the stored file name.
                objDoc = DocumentsGet(arrFileNames[i], typeDoc, projectCode, webServicePath);

                // Access codes are shown through the OUINON list in the caller's culture.
                objDoc.AccesLabel = CommunManager.ReferencesGetLabel("KeyCode", objDoc.AccesCode, "OUINON", culture);

                // The filter is a case-sensitive substring test on the whole web path, which
                // includes SitePath, the project code and the file name. typeDoc "PATIENT"
                // therefore matches if that text appears anywhere in it.
                if (objDoc.Path.Contains(typeDoc))
                {
                    // A user with access "0" gets only documents with access "0"; any other user
                    // access code sees every matching document. Names without '@' get access "1"
                    // in DocumentsGet, so those users never see them.
                    if (accesCode == "0")
                    {
                        if (objDoc.AccesCode == "0")
                        {
                            listDocs.Add(objDoc);
                        }
                    }
                    else
                    {
                        listDocs.Add(objDoc);
                    }
                }
            }

            // Files appear in the order GetFiles returns them.
            return listDocs;
        }
        #endregion

        #region DocumentsProjectFolder
        /// <summary>
        /// Resolve the folder of a project's documents inside the root folder
        /// </summary>
        /// <param name="rootFolder">root folder</param>
        /// <param name="projectCode">project code</param>
        /// <returns>Full path of the project folder, or null if it is not below the root folder</returns>
        private static string DocumentsProjectFolder(string rootFolder, string projectCode)
        {
            // Both paths are normalised with GetFullPath before comparison, so ".." segments in
            // projectCode are resolved first. The root gets exactly one trailing separator, which
            // stops a sibling such as "Doc2" from passing a prefix test against "Doc".
            string root = System.IO.Path.GetFullPath(rootFolder).TrimEnd('\\', '/') + System.IO.Path.DirectorySeparatorChar;
            // projectCode is joined with a backslash and normalised. A trailing backslash is
            // trimmed, so "P1" and "P1\" resolve to the same folder.
            string folder = System.IO.Path.GetFullPath(rootFolder + @"\" + projectCode).TrimEnd('\\');

            // Example with root "C:\Site\Upload\Doc\": "P1" gives "C:\Site\Upload\Doc\P1" and
            // passes. "..\Doc2" gives "C:\Site\Upload\Doc2", which lacks the prefix, and "" gives
            // the root without its separator, which is too short; both return null. The comparison
            // ignores case.
            if (folder.Length <= root.Length || !folder.StartsWith(root, StringComparison.OrdinalIgnoreCase))
            {
                return null;
            }

            // The returned path has no trailing separator.
            return folder;
        }
        #endregion

        #region DocumentsGet
        /// <summary>
        /// Allow to get informations about a project's document
        /// </summary>
        /// <param name="documentName">document name</param>
        /// <param name="typeDoc">type doc</param>
        /// <param name="projectCode">project code</param>
        /// <param name="path">path</param>
        /// <returns>Document</returns>
        private static Objects.Projects.Document DocumentsGet(string documentName, string typeDoc, string projectCode, string path)
        {
            Objects.Projects.Document objDoc = new Objects.Projects.Document();

            // documentName is the full physical path from Directory.GetFiles, not just a file
            // name.
            System.IO.FileInfo info = new System.IO.FileInfo(documentName);
            // CompletedName keeps the stored name with any '@' prefixes, while Name below may hold
            // only the display part.
            objDoc.CompletedName = info.Name;

            string[] arrTabName;

            // traitement acces
            if (info.Name.Contains("@"))
            {
                arrTabName = info.Name.Split('@');
                objDoc.Name = arrTabName[3];
                objDoc.AccesCode = arrTabName[0];

                // The patient code is kept only for the PATIENT document type; others leave it
                // unset.
                if (typeDoc == "PATIENT")
                {
                    objDoc.PatientCode = arrTabName[2];
                }
            }
            else
            {
                // Names without '@' get access "1", which users with access "0" cannot see in
                // DocumentsList.
                objDoc.AccesCode = "1";
                objDoc.Name = info.Name;
            }

            // Path is the web path with forward slashes, not the physical location. It is the
            // string DocumentsList tests against typeDoc.
            objDoc.Path = path + "/" + projectCode + "/" + info.Name;
            // FileInfo.Extension includes the leading dot, for example ".pdf".
            objDoc.Extension = info.Extension;
            objDoc.Length = info.Length;
            objDoc.IsReadOnly = info.IsReadOnly;
            // Timestamps and size come from the file system, not from a database row.
            objDoc.CreatedDate = info.CreationTime;
            objDoc.ModifiedDate = info.LastWriteTime;
            objDoc.LastAccessDate = info.LastAccessTime;

            return objDoc;
        }
        #endregion

        #region DocumentsDeletePatient
        /// <summary>
        /// Delete projet's documents relative to a patient
        /// </summary>
        /// <param name="projectCode">project code</param>
        /// <param name="patientCode">patient code</param>
        private static void DocumentsDeletePatient(string projectCode,string patientCode)
        {
            // The same upload root as DocumentsList, so both read the same folders.
            string webServicePath = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Doc";
            string rootFolder = HttpContext.Current.Server.MapPath(webServicePath);
            System.IO.FileInfo info;
            string[] arrName;
            string nameFile;

            // Resolved through DocumentsProjectFolder, so a projectCode that leads outside the
            // root never reaches the delete below.
            string projectFolder = DocumentsProjectFolder(rootFolder, projectCode);

            // Does nothing when the project folder cannot be resolved or does not exist.
            if (projectFolder != null && System.IO.Directory.Exists(projectFolder))
            {
                string[] arrFileNames = System.IO.Directory.GetFiles(projectFolder);
                foreach (string doc in arrFileNames)
                {
                    info = new System.IO.FileInfo(doc);
                    nameFile = info.Name;
                    // Uses the same '@' layout as DocumentsGet. A plain name splits into one
                    // element and fails the length test, so files without prefixes are never
                    // removed here.
                    arrName = nameFile.Split('@');

                    // Exact, case-sensitive match on position 2. The document type is not checked,
                    // so any file with this patient code in that position is deleted.
                    if (arrName.Length > 2 && arrName[2] == patientCode)
                    {
                        // Deletes files one at a time; a failure on one file stops the loop with
                        // the earlier deletes already done.
                        System.IO.File.Delete(info.FullName);
                    }
                }
            }
        }
        #endregion

        #region DocumentsDeleteProject
        /// <summary>
        /// Delete all projet's documents
        /// </summary>
        /// <param name="projectCode">project code</param>
        private static void DocumentsDeleteProject(string projectCode)
        {
            // Builds the same upload root as the other document methods.
            string webServicePath = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Doc";
            string rootFolder = HttpContext.Current.Server.MapPath(webServicePath);

            // The containment check matters most here because the delete below is recursive. A
            // null result, for an empty code or one that leads outside the root, skips it.
            string projectFolder = DocumentsProjectFolder(rootFolder, projectCode);

            if (projectFolder != null && System.IO.Directory.Exists(projectFolder))
            {
                // Recursive delete removes the project folder with all files and subfolders.
                System.IO.Directory.Delete(projectFolder,true);
            }
        }

        #endregion
        #endregion

        #endregion

        #region 5.01 Saisie des réponses sur CRF

        #region BLL

        #region QuestionsDelete
        /// <summary>
        /// Allow to delete a question in database
        /// </summary>
        /// <param name="mode">mode</param>
        /// <param name="objQuestion">question</param>
        public static void QuestionsDelete(string mode, Objects.Projects.Question objQuestion)
        {
            // Only the question code is sent to the provider; the rest of objQuestion is used just
            // for the trace.
            Privetec.Providers.ProjectProvider.Instance.QuestionsDelete(mode, objQuestion.QuestionCode);

            // The labels come from the caller's object, so it should be loaded with QuestionsGet
            // first for a readable trace.
            string details = Resources.Projects.LblCode + " :" + objQuestion.QuestionCode + ", " + Resources.Projects.LblQuestionLabel + " :" + objQuestion.QuestionLabel + ", "
            + Resources.Projects.LblResponseDataType + " :" + objQuestion.ResponseTypeLabel + ", " + Resources.Projects.LblProjet + " :" + objQuestion.ProjectLabel + ", "
            + Resources.Projects.LblRequiredResponseLabel + " :" + objQuestion.RequiredResponseLabel;

            // Question traces use "7" as the first argument, with "1" for delete as in the action
            // traces. The form and action codes are empty.
            Objects.Commun.Commun.CreateTrace("7", "1", details, objQuestion.ProjectCode, "", "", "");
        }
        #endregion

        #region QuestionsInsert
        ///insert question (with Choice)
        /// <summary>
        /// Insert into question table
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="request">Request</param>
        public static void QuestionsInsert(string mode, string request)
        {
            // The request text is passed unchanged together with the current user name. Unlike the
            // other write methods, no trace is recorded here.
            Privetec.Providers.ProjectProvider.Instance.QuestionsInsert(mode, request, HttpContext.Current.User.Identity.Name);

        }
        #endregion

        #region QuestionsUpdate
        /// <summary>
        /// Update question in database
        /// </summary>
        /// <param name="mode">Mode</param>
        /// <param name="objQuestion">Question</param>
        public static void QuestionsUpadte(string mode, Objects.Projects.Question objQuestion)
        {
            // The modified date and LastUpdate are both DateTime.Now at call time, and the user
            // comes from HttpContext, not from objQuestion.
            Privetec.Providers.ProjectProvider.Instance.QuestionsUpdate(mode, objQuestion.ProjectCode, objQuestion.QuestionCode, objQuestion.QuestionLabel,
           objQuestion.QuestionRequest, objQuestion.ResponseTypeCode, objQuestion.QuestionNatureCode, objQuestion.SelectedCode, objQuestion.DefaultSelectedCode,
           objQuestion.QuestionDispositionCode, objQuestion.DisplayedResponseNumber,objQuestion.QuestionTypeCode,objQuestion.AssociatedTreatmentCode,objQuestion.RequiredResponseCode, System.DateTime.Now, HttpContext.Current.User.Identity.Name,
           System.DateTime.Now);

            // The trace starts with code, label and displayed response count, each followed by ",
            // ".
            string details = Resources.Projects.LblCode + " :" + objQuestion.QuestionCode + ", " + Resources.Projects.LblQuestionLabel + " :" + objQuestion.QuestionLabel + ", "
            + Resources.Projects.LblQuestionDisplay + " :" + objQuestion.DisplayedResponseNumber + ", ";

            // Question is enumerated as a collection of FormDataChoice, the same items
            // QuestionsGet adds. Each choice appends its code and label, so the text grows with
            // the number of choices.
            foreach (Objects.Projects.FormDataChoice objChoice in objQuestion)
            {
                details = details + Resources.Projects.LblChoiceCode + " : " + objChoice.ChoiceCode + ", " +
                Resources.Projects.LblChoiceLabel + " : " + objChoice.ChoiceLabel + ", ";
            }
            // Same first argument as the question delete trace, with "2" as the second.
            Objects.Commun.Commun.CreateTrace("7", "2", details, objQuestion.ProjectCode, "", "", "");

        }
        #endregion

        #region QuestionsGet
        /// <summary>
        /// Allow to get detail about a question
        /// </summary>
        /// <param name="mode">mode</param>
        /// <param name="questionCode">questionCode</param>
        /// <param name="langue">langue</param>
        /// <returns>Question</returns>
        public static Objects.Projects.Question QuestionsGet(string mode, string questionCode, string langue)
        {
            // Set only when the provider returns a second table of choices.
            bool dataSetTwo = false;
            DataRow[] drChildren;
            Objects.Projects.Question objQuestion = new Objects.Projects.Question();
            DataSet dsQuestion = new DataSet();
            // The first table holds the question row and, when present, the second its choices.
            dsQuestion = Privetec.Providers.ProjectProvider.Instance.QuestionsGet(mode, dsQuestion, questionCode);

            // The relation is added only when exactly two tables come back. createConstraints is
            // false, so choice rows whose QuestionCode has no parent row raise no constraint
            // error.
            if (dsQuestion.Tables.Count == 2)
            {
                dataSetTwo = true;
                dsQuestion.Relations.Add("Choice", dsQuestion.Tables[0].Columns["QuestionCode"], dsQuestion.Tables[1].Columns["QuestionCode"], false);
            }

            // With no tables the blank Question is returned.
            if (dsQuestion.Tables.Count > 0)
            {

                // One object is reused for every question row, so later rows overwrite the scalar
                // fields while their choices are added to the same collection.
                foreach (DataRow drQuestion in dsQuestion.Tables[0].Rows)
                {
                    objQuestion.ProjectCode = drQuestion["ProjectCode"].ToString();
                    objQuestion.QuestionCode = drQuestion["QuestionCode"].ToString();
                    objQuestion.QuestionLabel = drQuestion["QuestionLabel"].ToString();
                    objQuestion.QuestionRequest = drQuestion["QuestionRequest"].ToString();
                    objQuestion.ResponseTypeCode = drQuestion["ResponseTypeCode"].ToString();
                    objQuestion.QuestionNatureCode = drQuestion["QuestionNatureCode"].ToString();
                    objQuestion.SelectedCode = drQuestion["SelectedCode"].ToString();
                    objQuestion.DefaultSelectedCode = drQuestion["DefaultSelectedCode"].ToString();
                    objQuestion.QuestionDispositionCode = drQuestion["QuestionDispositionCode"].ToString();
                    objQuestion.QuestionTypeCode = drQuestion["QuestionTypeCode"].ToString();
                    objQuestion.AssociatedTreatmentCode = drQuestion["AssociatedTreatmentCode"].ToString();
                    objQuestion.RequiredResponseCode = drQuestion["RequiredResponseCode"].ToString();

                    // Libellé requis
                    if (objQuestion.RequiredResponseCode == "1")
                    {
                        // Only "1" maps to the "true" key of ACTIFINACTIF; every other value,
                        // empty included, maps to "false". The culture comes from the user's
                        // profile, not from the langue parameter.
                        objQuestion.RequiredResponseLabel = CommunManager.ReferencesGet("KeyCode", "true", "ACTIFINACTIF", HttpContext.Current.Profile["Culture"].ToString()).Label;
                    }
                    else
                    {
                        objQuestion.RequiredResponseLabel = CommunManager.ReferencesGet("KeyCode", "false", "ACTIFINACTIF", HttpContext.Current.Profile["Culture"].ToString()).Label;
                    }

                    // An empty count leaves DisplayedResponseNumber at its default.
                    if (!string.IsNullOrEmpty(drQuestion["DisplayedResponseNumber"].ToString()))
                    {
                        objQuestion.DisplayedResponseNumber = Convert.ToInt32(drQuestion["DisplayedResponseNumber"].ToString());
                    }

                    // Libelle project code  
                    if (objQuestion.ProjectCode != "00")
                    {
                        objQuestion.ProjectLabel = objQuestion.ProjectCode;
                    }
                    else
                    {
                        objQuestion.ProjectLabel = "";
                    }

                    // These labels use the langue parameter, unlike the required-response label
                    // above.
                    objQuestion.ResponseTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.ResponseTypeCode, "RESPONSETYPE", langue);
                    objQuestion.QuestionNatureLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.QuestionNatureCode, "QUESTIONNATURE", langue);
                    objQuestion.QuestionDispositionLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.QuestionDispositionCode, "QUESTIONDISPOSITION", langue);
                    objQuestion.QuestionTypeLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.QuestionTypeCode, "QUESTIONTYPE", langue);
                    objQuestion.AssociatedTreatmentLabel = CommunManager.ReferencesGetLabel("KeyCode", objQuestion.AssociatedTreatmentCode, "ASSOCIATEDTREAT", langue);

                    // Unlike ActionGet, null dates here fall back to the current time rather than
                    // staying unset.
                    if (drQuestion["CreatedDate"] != DBNull.Value)
                    {
                        objQuestion.CreatedDate = Convert.ToDateTime(drQuestion["CreatedDate"]);
                    }
                    else
                    {
                        objQuestion.CreatedDate = DateTime.Now;
                    }
                    objQuestion.CreatedBy = drQuestion["CreatedBy"].ToString();

                    if (drQuestion["ModifiedDate"] != DBNull.Value)
                    {
                        objQuestion.ModifiedDate = Convert.ToDateTime(drQuestion["ModifiedDate"]);
                    }
                    else
                    {
                        objQuestion.ModifiedDate = DateTime.Now;
                    }
                    objQuestion.ModifiedBy = drQuestion["ModifiedBy"].ToString();

                    if (drQuestion["LastUpdate"] != DBNull.Value)
                    {
                        objQuestion.LastUpdate = Convert.ToDateTime(drQuestion["LastUpdate"]);
                    }
                    else
                    {
                        objQuestion.LastUpdate = DateTime.Now;
                    }

                    // Choices are read only when the relation was created above.
                    if (dataSetTwo)
                    {
                        // GetChildRows follows the "Choice" relation, returning the choice rows
                        // whose QuestionCode equals this question's.
                        drChildren = drQuestion.GetChildRows("Choice");

                        foreach (DataRow drChoice in drChildren)
                        {
                            Objects.Projects.FormDataChoice objFormChoice = new Objects.Projects.FormDataChoice();
                            objFormChoice.QuestionCode = drChoice["QuestionCode"].ToString();

                            // An empty sequence leaves SequenceChoice at its default.
                            if (!string.IsNullOrEmpty(drChoice["SequenceChoice"].ToString()))
                            {
                                objFormChoice.SequenceChoice = Convert.ToInt32(drChoice["SequenceChoice"].ToString());
                            }

                            objFormChoice.ChoiceCode = drChoice["ChoiceCode"].ToString();
                            objFormChoice.PrecisionFlagCode = drChoice["PrecisionFlagCode"].ToString();
                            objFormChoice.PrecisionLabel = drChoice["PrecisionLabel"].ToString();
                            objFormChoice.ChoiceLabel = drChoice["ChoiceLabel"].ToString();
                            objFormChoice.AnalysisLinksCode = drChoice["AnalysisLinksCode"].ToString();
                            objFormChoice.UserAnalysisCode = drChoice["UserAnalysisCode"].ToString();
                            objFormChoice.DefaultPrecisionValue = drChoice["DefaultPrecisionValue"].ToString();
                            objFormChoice.DefaultValue = drChoice["DefaultValue"].ToString();

                            // Each choice code is turned into a label through its own reference
                            // list, with the langue parameter.
                            objFormChoice.PrecisionFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormChoice.PrecisionFlagCode, "OUINON", langue);
                            objFormChoice.AnalysisLinksLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormChoice.AnalysisLinksCode, "ANALYSISLINK", langue);
                            objFormChoice.UserAnalysisLabel = CommunManager.ReferencesGetLabel("KeyCode", objFormChoice.UserAnalysisCode, "USERANALYSISLINK", langue);

                            if (drChoice["CreatedDate"] != DBNull.Value)
                            {
                                objFormChoice.CreatedDate = Convert.ToDateTime(drChoice["CreatedDate"]);
                            }
                            else
                            {
                                // Null choice dates fall back to the current time, as for the
                                // question.
                                objFormChoice.CreatedDate = DateTime.Now;
                            }

                            objFormChoice.CreatedBy = drChoice["CreatedBy"].ToString();

                            if (drChoice["ModifiedDate"] != DBNull.Value)
                            {
                                objFormChoice.ModifiedDate = Convert.ToDateTime(drChoice["ModifiedDate"]);
                            }
                            else
                            {
                                objFormChoice.ModifiedDate = DateTime.Now;
                            }

                            objFormChoice.ModifiedBy = drChoice["ModifiedBy"].ToString();

                            // LastUpdate also falls back when its text is empty, a check the other
                            // dates here do not make.
                            if (drChoice["LastUpdate"] != DBNull.Value && !string.IsNullOrEmpty(drChoice["LastUpdate"].ToString()))
                            {
                                objFormChoice.LastUpdate = Convert.ToDateTime(drChoice["LastUpdate"]);
                            }
                            else
                            {
                                objFormChoice.LastUpdate = DateTime.Now;
                            }

                            // Choices are added in the order GetChildRows returns them.
                            objQuestion.Add(objFormChoice);
                        }
                    }

                    // Runs after this row's choices have been added, only for nature code "2".
                    if (objQuestion.QuestionNatureCode == "2")
                    {
                        // update the free request
                        objQuestion.ExecuteFreeRequest();
                    }
                }
            }
            // Everything needed has been copied into objQuestion and its choices before the
            // DataSet is released.
            dsQuestion.Clear();
            dsQuestion.Dispose();

            // Returns the question filled from the last question row, holding every choice
            // collected.
            return objQuestion;
        }
        #endregion

        #endregion

        #endregion
    }
}
