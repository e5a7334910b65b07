/*
 * Business-layer static methods that read and write medical structures, project actors and
 * patients through ProjectProvider.Instance, then turn the raw DataSet rows into labelled objects
 * or tables. Reads enrich rows in one of two ways: single-record reads (ProjectActorGet, both
 * PatientGet overloads) call CommunManager or ProjectsGet once per field that needs a label, while
 * list reads (ProjectActorList with culture, MedicalStructListWithLabel) load whole lookup tables
 * once, merge them into one DataSet and join them in memory through DataRelations. Insert, update
 * and delete methods copy object properties straight into provider calls with no checks of their
 * own. No state is shared between calls: each method builds, fills and drops its own DataSet.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data;
using System.Security.Cryptography;

using Objects.Commun;
using Objects.Projects;


using Privetec.Providers;


namespace BLL
{
    public partial class ProjectManager
    {
        #region Functions

        /// <summary>
        /// Returns the medical structures for the given mode and structure type code, widened with
        /// the structure type label and with address code, full address and email. It loads three
        /// tables, renames them so each lands under a known name in one DataSet, links them with
        /// two relations, then copies the values from each structure's child rows into the new
        /// columns. The culture argument is not used in this method.
        /// </summary>
        private static DataTable MedicalStructListWithLabel(string mode, string sructTypeCode, string culture)
        {
            //récupération de la liste des centres hospitaliers - MedicalStructs
            DataSet dsStructWithLabel = new DataSet();
            // Holds the child rows of the current structure; it is reused for both relations
            // inside the loop.
            DataRow[] rowChild;

            // The table is renamed because DataSet.Merge adds a table under its TableName, and the
            // code below looks tables up by these exact names.
            DataTable dtMedicalstruct = ProjectManager.MedicalStructList(mode, sructTypeCode);
            dtMedicalstruct.TableName = "MedicalStructs";

            //récupération et des adresses associés aux centres hospitaliers
            DataTable dtAddresses = CommunManager.AddressesList("FieldName", "", "MEDICALSTRUCT", "");
            // All addresses linked to medical structures are loaded at once; they are matched to
            // structures below through FieldCode.
            dtAddresses.TableName = "Addresses";

            //récupération et du libellé du type du homecare
            DataTable dtReferenciels = CommunManager.ReferencielsList("MedicalStructReferenciels");
            // The lookup table holds more than one kind of entry; only rows whose KeyWord is
            // STRUCTTYPE are kept by the view filter below.
            dtReferenciels.TableName = "Referenciels";
            DataView dvReferencielStructType = new DataView(dtReferenciels);
            dvReferencielStructType.RowFilter = " KeyWord='STRUCTTYPE'";

            dsStructWithLabel.Merge(dtMedicalstruct);
            // ToTable copies only the filtered STRUCTTYPE rows into a new table named StructType,
            // so the relation below never matches other kinds of lookup rows.
            dsStructWithLabel.Merge(dvReferencielStructType.ToTable("StructType"));
            dsStructWithLabel.Merge(dtAddresses);            
            
            // Columns added by name alone are string columns and start as DBNull for every row; a
            // structure without a matching address or type keeps DBNull there.
            dsStructWithLabel.Tables["MedicalStructs"].Columns.Add("StructTypeLabel");
            dsStructWithLabel.Tables["MedicalStructs"].Columns.Add("AdrCode");
            dsStructWithLabel.Tables["MedicalStructs"].Columns.Add("AddressComplete");
            dsStructWithLabel.Tables["MedicalStructs"].Columns.Add("GeographicalSectorLabel");
            dsStructWithLabel.Tables["MedicalStructs"].Columns.Add("Email");

            // The structure is the parent and the StructType row is the child, matched on
            // StructTypeCode = Code. Passing false creates no unique or foreign-key constraints,
            // so duplicate codes or codes with no match are allowed; the linked columns must still
            // share a data type or Relations.Add throws.
            dsStructWithLabel.Relations.Add("MedicalStructs&StructType", dsStructWithLabel.Tables["MedicalStructs"].Columns["StructTypeCode"], dsStructWithLabel.Tables["StructType"].Columns["Code"], false);
            // Links each structure to the address rows whose FieldCode equals its StructCode,
            // again without constraints.
            dsStructWithLabel.Relations.Add("MedicalStructs&Address", dsStructWithLabel.Tables["MedicalStructs"].Columns["StructCode"], dsStructWithLabel.Tables["Addresses"].Columns["FieldCode"], false);
            
            foreach (DataRow dataRowStruct in dsStructWithLabel.Tables["MedicalStructs"].Rows)
            {
                rowChild = dataRowStruct.GetChildRows("MedicalStructs&Address");
                // Each child address overwrites the same three columns, so when a structure has
                // several addresses the last one returned by GetChildRows wins; with none, the
                // columns stay DBNull.
                foreach (DataRow drAddress in rowChild)
                {
                    dataRowStruct["AdrCode"] = drAddress["AdrCode"];
                    dataRowStruct["AddressComplete"] = drAddress["AddressComplete"];
                    dataRowStruct["Email"] = drAddress["Email"];                    
                }

                // Same pattern for the type: the last matching StructType row supplies the label.
                rowChild = dataRowStruct.GetChildRows("MedicalStructs&StructType");
                foreach (DataRow drStructType in rowChild)
                {
                    dataRowStruct["StructTypeLabel"] = drStructType["Label"];
                }
            }
            // The returned table still belongs to the local DataSet; callers that merge it
            // elsewhere get a copy of its rows.
            return dsStructWithLabel.Tables["MedicalStructs"];
        }

        #endregion

        
        #region MedicalStruct

        //insert
        public static void MedicalStructInsert(MedicalStruct objMedicalStruct)
        {
            // Passes every MedicalStruct property to the provider in a fixed order; no field is
            // checked or defaulted here.
            ProjectProvider.Instance.MedicalStructsInsert(
                objMedicalStruct.StructCode,
                objMedicalStruct.CorporateName,
                objMedicalStruct.StructTypeCode,
                objMedicalStruct.ConfidentialInformation,
                objMedicalStruct.Phone,
                objMedicalStruct.Comment,
                objMedicalStruct.CreatedDate,
                objMedicalStruct.CreatedBy,
                objMedicalStruct.ModifiedDate,
                objMedicalStruct.ModifiedBy,
                objMedicalStruct.LastUpdate);
        }

        //update
        public static void MedicalStructUpdate(string mode, MedicalStruct objMedicalStruct)
        {
            // The mode string is passed through unchanged, followed by the same fields as the
            // insert.
            ProjectProvider.Instance.MedicalStructsUpdate(
                                mode,
                                objMedicalStruct.StructCode,
                                objMedicalStruct.CorporateName,
                                objMedicalStruct.StructTypeCode,
                                objMedicalStruct.ConfidentialInformation,
                                objMedicalStruct.Phone,
                                objMedicalStruct.Comment,
                                objMedicalStruct.CreatedDate,
                                objMedicalStruct.CreatedBy,
                                objMedicalStruct.ModifiedDate,
                                objMedicalStruct.ModifiedBy,
                                objMedicalStruct.LastUpdate);
        }    

        //delete
        public static void MedicalStructDelete(string mode, MedicalStruct objMedicalStruct)
        {
            // Only StructCode is read from the object; the other properties play no part in the
            // delete.
            ProjectProvider.Instance.MedicalStructsDelete(
                mode,
                objMedicalStruct.StructCode);
        }    
        
        //delete
        public static void MedicalStructDelete(string mode, string structCode)
        {
            // Same delete keyed by a bare structure code, for callers that hold no MedicalStruct
            // object.
            ProjectProvider.Instance.MedicalStructsDelete(
                mode,
                structCode);
        }

        //count
        public static bool MedicalStructCount(string mode, string structCode, string corporateName, string structTypeCode)
        {
            DataSet dsMedicalStruct = new DataSet();
            bool result = false;
            // The provider receives the empty DataSet and returns the one to use, so the result
            // must be reassigned.
            dsMedicalStruct = ProjectProvider.Instance.MedicalStructsCount(mode, dsMedicalStruct, structCode, corporateName, structTypeCode);
            // With no table returned, result stays false.
            if (dsMedicalStruct.Tables.Count != 0)
            {
                // Reads the first row of the first table, so the provider must return at least one
                // row whenever it returns a table.
                DataRow row = dsMedicalStruct.Tables[0].Rows[0];
                // The check is on text: only exactly "0" gives false, while any other value, such
                // as "3", gives true.
                if (row["Count"].ToString() == "0")
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }
            
            return result;
        }

        #endregion

        #region ProjectActor

        /// <summary>
        /// Reads one project actor by mode, project, actor and role and fills a ProjectActor, using
        /// per-row lookups for the project title, role label and actor details. With no table or no
        /// rows, the returned object is simply the one newly constructed.
        /// </summary>
        public static ProjectActor ProjectActorGet(string mode, string projectCode, string actor, string role, string culure)
        {
            ProjectActor objProjectActor = new ProjectActor();
            Intervening objIntervening = new Intervening();

            DataSet ds = new DataSet();
            // The provider fills and returns the DataSet; the returned reference replaces the
            // local one.
            ds = ProjectProvider.Instance.ProjectActorsGet(ds, mode, projectCode, actor, role);
            if (ds.Tables.Count != 0)
            {                
                // Every row rewrites all fields of the same object, so when several rows match,
                // the last row decides the result.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objProjectActor.ProjectCode = dr["ProjectCode"].ToString();
                    // ProjectsGet is called once per row to obtain the project label in the given
                    // culture.
                    objProjectActor.ProjectTitle = ProjectsGet("ProjectCode", objProjectActor.ProjectCode, "", culure).ProjectLabel;
                    objProjectActor.Actor = dr["Actor"].ToString();
                    objProjectActor.Role = dr["Role"].ToString();
                    // The role label comes from the ROLE references in the requested culture.
                    objProjectActor.RoleLabel = CommunManager.ReferencesGetLabel("KeyCode", objProjectActor.Role, "ROLE", culure);
                    // Role "6" together with an actor code starting with "S" selects the medical
                    // structure path; any other combination is read as an intervening person, even
                    // with role "6".
                    if (objProjectActor.Role == "6" && objProjectActor.Actor.StartsWith("S"))//structure 
                    {
                        MedicalStruct objMedicalStruct = new MedicalStruct();
                        // Structures carry no function or speciality, so those labels are set to
                        // empty strings just below.
                        objMedicalStruct = MedicalStructsGet("StructCode", objProjectActor.Actor, culure);
                        objProjectActor.ActorName = objMedicalStruct.CorporateName;
                        objProjectActor.FunctionLabel = "";
                        objProjectActor.SpecialityLabel = "";
                        objProjectActor.Address = objMedicalStruct.AddressComplete;
                        objProjectActor.ActorTypeLabel = objMedicalStruct.StructTypeLabel;
                        objProjectActor.Phone = objMedicalStruct.Phone;
                        objProjectActor.GeographicalSectorLabel = objMedicalStruct.GeographicalSectorLabel;
                    }
                    else//intervenant 
                    {
                        // The actor code is used as the intervening key; its full name, labels,
                        // address and phone are copied as returned.
                        objIntervening = CommunManager.InterveningGet("Code", objProjectActor.Actor, culure);
                        objProjectActor.ActorName = objIntervening.FullName;
                        objProjectActor.FunctionLabel = objIntervening.FunctionLabel;
                        objProjectActor.SpecialityLabel = objIntervening.SpecialityLabel;
                        objProjectActor.Address = objIntervening.Address;
                        objProjectActor.ActorTypeLabel = objIntervening.InterveningTypeLabel;
                        objProjectActor.Phone = objIntervening.Phone;
                        objProjectActor.GeographicalSectorLabel = objIntervening.GeographicalSectorLabel;
                    }

                    
                    // Dates are turned into text and parsed back; a DBNull value becomes an empty
                    // string, which Convert.ToDateTime rejects with a FormatException, so these
                    // columns must hold values.
                    objProjectActor.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objProjectActor.CreatedBy = dr["CreatedBy"].ToString();
                    objProjectActor.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objProjectActor.ModifiedBy = dr["ModifiedBy"].ToString();
                    objProjectActor.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());                    
                }
            }
            // The DataSet is cleared and disposed before returning; the returned object holds only
            // copied strings and dates, not rows.
            ds.Clear();
            ds.Dispose();
            return objProjectActor;
        }


        /// <summary>
        /// Returns the first table from the provider as a new DataTable, or an empty table with no
        /// columns when the provider returns no table.
        /// </summary>
        public static DataTable ProjectActorList(string mode, string projectCode, string actor, string role)
        {
            DataSet ds = new DataSet();
            DataTable dtComplete = new DataTable();
            ds = ProjectProvider.Instance.ProjectActorsList(ds, mode, projectCode, actor, role);
            if (ds.Tables.Count > 0)
            {
                // Merge copies both the schema and the rows into the new table, so the result does
                // not belong to the provider's DataSet.
                dtComplete.Merge(ds.Tables[0]);
            }
           
            return dtComplete;
        }

        /// <summary>
        /// Builds the full list of actors for a project in one pass: the actor rows, the ROLE
        /// references, the intervening persons marked as project actors and the labelled medical
        /// structures are loaded once, merged into one DataSet and joined in memory, so no lookup
        /// runs per actor apart from the single project title read.
        /// </summary>
        public static List<ProjectActor> ProjectActorList(string mode, string projectCode, string actor, string role, string culure)
        {
            DataSet dsCompleteProjectActor = new DataSet();
            string projectName = "";
            // The project label is read once and copied onto every actor in the list.
            projectName = ProjectsGet("ProjectCode", projectCode, "", culure).ProjectLabel;


            List<ProjectActor> colPatientList = new List<ProjectActor>();
            DataTable dtProjectActors = new DataTable();
            // Calls the DataTable overload above; its table must be named before the merge so the
            // relations below can find it as ProjectActors.
            dtProjectActors = ProjectManager.ProjectActorList(mode, projectCode, actor, role);
            dtProjectActors.TableName = "ProjectActors";
            DataTable dtReferences = new DataTable();
            // Loads every ROLE reference; both the French and English labels are read from it
            // later.
            dtReferences = CommunManager.ReferencesList("AllKey",culure,"ROLE");
            dtReferences.TableName = "References";
            DataTable dtIntervenings = new DataTable();
            // The mode string is passed verbatim and decides which intervening persons are loaded.
            dtIntervenings = CommunManager.InterveningListWithLabel("InterveningIsProjectActor", "","","",culure);
            dtIntervenings.TableName = "Intervenings";
            DataTable dtMedicalStructs = new DataTable();
            // Goes through MedicalStructListWithLabel so each structure already carries its
            // address and type label when joined.
            dtMedicalStructs = MedicalStructListWithLabel("StuctIsProjectActor", "", culure);
            dtMedicalStructs.TableName = "MedicalStructs";

            // These string columns are added to the actor table before it is merged; the loop
            // below fills the ProjectActor objects, not these columns.
            dtProjectActors.Columns.Add("RoleLabel");
            dtProjectActors.Columns.Add("ActorName");
            dtProjectActors.Columns.Add("FunctionLabel");
            dtProjectActors.Columns.Add("SpecialityLabel");
            dtProjectActors.Columns.Add("Address");
            dtProjectActors.Columns.Add("ActorTypeLabel");
            dtProjectActors.Columns.Add("GeographicalSectorLabel");
            dtProjectActors.Columns.Add("Phone");
            dtProjectActors.Columns.Add("StructCode");



            // Each table is merged under its TableName, which is why all four were renamed above.
            dsCompleteProjectActor.Merge(dtProjectActors);
            dsCompleteProjectActor.Merge(dtReferences);
            dsCompleteProjectActor.Merge(dtIntervenings);
            dsCompleteProjectActor.Merge(dtMedicalStructs);
            // Role is the parent column and References.Code the child; with constraints off, a
            // role missing from the references simply yields no child rows.
            dsCompleteProjectActor.Relations.Add("dtProjectActors&dtReferences", dsCompleteProjectActor.Tables["ProjectActors"].Columns["Role"], dsCompleteProjectActor.Tables["References"].Columns["Code"], false);
            // Structures and intervening persons are both linked on the Actor column; the branch
            // in the loop decides which relation is read for each row.
            dsCompleteProjectActor.Relations.Add("dtProjectActors&dtMedicalStructs", dsCompleteProjectActor.Tables["ProjectActors"].Columns["Actor"], dsCompleteProjectActor.Tables["MedicalStructs"].Columns["StructCode"], false);
            dsCompleteProjectActor.Relations.Add("dtProjectActors&dtIntervenings", dsCompleteProjectActor.Tables["ProjectActors"].Columns["Actor"], dsCompleteProjectActor.Tables["Intervenings"].Columns["InterveningKey"], false);

            DataRow[] rows;

            // One ProjectActor is created per actor row, in the order of the actor table.
            foreach (DataRow dataRowPatient in dsCompleteProjectActor.Tables["ProjectActors"].Rows)
            {

                ProjectActor objProjectActor = new ProjectActor();
                objProjectActor.ProjectCode = dataRowPatient["ProjectCode"].ToString();
                objProjectActor.ProjectTitle = projectName;
                objProjectActor.Actor = dataRowPatient["Actor"].ToString();
                objProjectActor.Role = dataRowPatient["Role"].ToString();

                // With several matching references the last one sets RoleLabel; with none it stays
                // at its default.
                rows = dataRowPatient.GetChildRows("dtProjectActors&dtReferences");
                foreach (DataRow dr in rows)
                {
                    // Only the exact text "FR" selects LabelFr; any other culture value, including
                    // "fr-FR", falls through to LabelEn.
                    if (culure == "FR")
                    {
                        objProjectActor.RoleLabel = dr["LabelFr"].ToString();
                    }
                    else
                    {
                        objProjectActor.RoleLabel = dr["LabelEn"].ToString();
                    }
                }

                // Same test as in ProjectActorGet: role "6" with an actor code starting with "S".
                if (objProjectActor.Role == "6" && objProjectActor.Actor.StartsWith("S"))//structure
                {
                    // If the structure is not in the loaded list, no child rows come back and the
                    // name, address and labels stay at their defaults.
                    rows = dataRowPatient.GetChildRows("dtProjectActors&dtMedicalStructs");
                    foreach (DataRow dr in rows)
                    {
                        objProjectActor.ActorName = dr["CorporateName"].ToString();
                        objProjectActor.FunctionLabel = "";
                        objProjectActor.StructCode = dr["StructCode"].ToString();
                        objProjectActor.SpecialityLabel = "";
                        objProjectActor.Address = dr["AddressComplete"].ToString();
                        objProjectActor.ActorTypeLabel = dr["StructTypeLabel"].ToString();
                        objProjectActor.GeographicalSectorLabel = dr["GeographicalSectorLabel"].ToString();
                    }                    
                }
                else//professionnel de santé
                {
                    // Intervening persons are matched on InterveningKey = Actor.
                    rows = dataRowPatient.GetChildRows("dtProjectActors&dtIntervenings");
                    foreach (DataRow dr in rows)
                    {
                        // Concatenating the char separator with strings gives "Name FirstName",
                        // for example "Martin" and "Paul" give "Martin Paul".
                        objProjectActor.ActorName = dr["Name"].ToString() + ' ' + dr["FirstName"].ToString();
                        objProjectActor.FunctionLabel = dr["FunctionLabel"].ToString();
                        objProjectActor.SpecialityLabel = dr["SpecialityLabel"].ToString();
                        objProjectActor.Address = dr["Address"].ToString();
                        objProjectActor.ActorTypeLabel = dr["InterveningTypeLabel"].ToString();
                        objProjectActor.Phone = dr["Phone"].ToString();
                        objProjectActor.GeographicalSectorLabel = dr["GeographicalSectorLabel"].ToString();
                        // For a person, StructCode holds the actor code itself, so both branches
                        // leave it filled with the linked code.
                        objProjectActor.StructCode = objProjectActor.Actor;
                    }
                }
                // Same date parsing as in ProjectActorGet: empty or DBNull values make
                // Convert.ToDateTime throw.
                objProjectActor.CreatedDate = Convert.ToDateTime(dataRowPatient["CreatedDate"].ToString());
                objProjectActor.CreatedBy = dataRowPatient["CreatedBy"].ToString();
                objProjectActor.ModifiedDate = Convert.ToDateTime(dataRowPatient["ModifiedDate"].ToString());
                objProjectActor.ModifiedBy = dataRowPatient["ModifiedBy"].ToString();
                objProjectActor.LastUpdate = Convert.ToDateTime(dataRowPatient["LastUpdate"].ToString());
                colPatientList.Add(objProjectActor);
            }
            // The DataSet is only needed for the joins; the list holds plain objects and stays
            // valid after disposal.
            dsCompleteProjectActor.Clear();
            dsCompleteProjectActor.Dispose();
            return colPatientList;
        }

        //insert
        public static void ProjectActorInsert(string mode, ProjectActor objProjectActor)
        {
            // The mode and all actor fields go to the provider unchanged, in this order.
            ProjectProvider.Instance.ProjectActorsInsert(
                mode,
                objProjectActor.ProjectCode,
                objProjectActor.Actor,
                objProjectActor.Role,
                objProjectActor.CreatedDate,
                objProjectActor.CreatedBy,
                objProjectActor.ModifiedDate,
                objProjectActor.ModifiedBy,
                objProjectActor.LastUpdate);
        }

        //update
        public static void ProjectActorUpdate(string mode, ProjectActor objProjectActor)
        {
            // The project, actor and role identify the record to update together with the audit
            // fields.
            ProjectProvider.Instance.ProjectActorsUpdate(
                    mode,
                    objProjectActor.ProjectCode,
                    objProjectActor.Actor,
                    objProjectActor.Role,
                    objProjectActor.CreatedDate,
                    objProjectActor.CreatedBy,
                    objProjectActor.ModifiedDate,
                    objProjectActor.ModifiedBy,
                    objProjectActor.LastUpdate);
        }        
        
        //delete
        public static void ProjectActorDelete(string mode, ProjectActor objProjectActor)
        {
            // Only the three key fields are read from the object; the audit fields play no part in
            // the delete.
            ProjectProvider.Instance.ProjectActorsDelete(
                 mode,
                    objProjectActor.ProjectCode,
                    objProjectActor.Actor,
                    objProjectActor.Role);
        }        
        
        //delete
        public static void ProjectActorDelete(string mode, string projectCode, string actor, string role)
        {
            // Same delete as above for callers holding only the key values.
            ProjectProvider.Instance.ProjectActorsDelete(
                 mode,
                    projectCode,
                    actor,
                    role);
        }
        #endregion








        #region Patient
        /// <summary>
        /// Read Patient
        /// </summary>
        /// <param name="mode">search mode:
        /// PatientCode
        /// </param>
        /// <param name="projectCode">projectCode parameter</param>
        /// <param name="patientCode">patientCode parameter</param>
        /// <param name="culture">culture of the client:
        /// fr-FR
        /// en-US</param>
        /// <returns></returns>
        public static Patient PatientGet(string mode, string projectCode, string patientCode, string culture)
        {
            // The Addresses object created here is replaced by the lookup inside the loop; only
            // its AddressComplete is used.
            Addresses adr = new Addresses();
            Patient objPatient = new Patient();
            DataSet ds = new DataSet();
            // The provider fills and returns the DataSet; with no table, the newly constructed
            // Patient is returned.
            ds = ProjectProvider.Instance.PatientsGet(ds, mode, projectCode, patientCode);
            if (ds.Tables.Count > 0)
            {
            
                // Every row overwrites the same Patient, so with several rows the last one wins,
                // and the label lookups, address read and project read below run once per row.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objPatient.ProjectCode = dr["ProjectCode"].ToString();
                    objPatient.PatientCode = dr["PatientCode"].ToString();
                    objPatient.Name = dr["Name"].ToString();
                    objPatient.FirstName = dr["FirstName"].ToString();
                    // All date columns go through ToString and Convert.ToDateTime, so a DBNull
                    // date throws a FormatException instead of leaving the field empty.
                    objPatient.BirthDate = Convert.ToDateTime(dr["BirthDate"].ToString());
                    objPatient.FamilySituationCode = dr["FamilySituationCode"].ToString();
                    // The family situation label comes from the Referenciels lookup, which takes
                    // no culture argument, unlike the other labels here.
                    objPatient.FamilySituationLabel = CommunManager.ReferencielsGetLabel("KeyCode", objPatient.FamilySituationCode, "SITUATION");
                    objPatient.SexCode = dr["SexCode"].ToString();
                    objPatient.SexLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.SexCode, "SEXE", culture);                    
                    objPatient.HospitalizationDate = Convert.ToDateTime(dr["HospitalizationDate"].ToString());
                    objPatient.DeseaseDate = Convert.ToDateTime(dr["DeseaseDate"].ToString());
                    objPatient.ActivityFlagCode = dr["ActivityFlagCode"].ToString();
                    objPatient.ActivityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.ActivityFlagCode, "OUINON", culture);
                    objPatient.ConfidentialData = dr["ConfidentialData"].ToString();
                    objPatient.InscriptionDate = Convert.ToDateTime(dr["InscriptionDate"].ToString());
                    objPatient.SignFlagCode = dr["SignFlagCode"].ToString();
                    objPatient.SignFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.SignFlagCode, "OUINON", culture);
                    objPatient.BreakFlagCode = dr["BreakFlagCode"].ToString();
                    objPatient.BreakFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.BreakFlagCode, "OUINON", culture);
                    objPatient.BreakDate = Convert.ToDateTime(dr["BreakDate"].ToString());
                    objPatient.BreakSubject = dr["BreakSubject"].ToString();
                    // The address is looked up by patient code with the PATIENT type; only its
                    // complete address text is copied.
                    adr = CommunManager.AddressesGet("AdressComplete", objPatient.PatientCode, "PATIENT", "", culture);
                    objPatient.AddressComplete = adr.AddressComplete;
                    objPatient.BeginTreatementDate = Convert.ToDateTime(dr["BeginTreatementDate"].ToString());
                    objPatient.SecurityFlagCode = dr["SecurityFlagCode"].ToString();
                    objPatient.SecurityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.SecurityFlagCode, "OUINON", culture);
                    objPatient.StopFlagCode = dr["StopFlagCode"].ToString();
                    objPatient.StopFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.StopFlagCode, "OUINON", culture);
                    objPatient.StatusCode = dr["StatusCode"].ToString();
                    objPatient.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.StatusCode, "STATUSPATIENT", culture);
                    objPatient.DateEndOfProgramm = Convert.ToDateTime(dr["DateEndOfProgramm"].ToString());
                    objPatient.EndOfProgrammFlagCode = dr["EndOfProgrammFlagCode"].ToString();
                    objPatient.EndOfProgrammFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.EndOfProgrammFlagCode, "OUINON", culture);
                    objPatient.StopDate = Convert.ToDateTime(dr["StopDate"].ToString());
                    objPatient.StopCode = dr["StopCode"].ToString();
                    // StopLabel receives the raw stop code, not a label looked up from references.
                    objPatient.StopLabel = objPatient.StopCode;
                    objPatient.LastValidateFormCode = dr["LastValidateFormCode"].ToString();
                    // Quantities are parsed as Int32; a DBNull or non-numeric value makes
                    // Convert.ToInt32 throw.
                    objPatient.LastPrescriptionQuantity = Convert.ToInt32(dr["LastPrescriptionQuantity"].ToString());
                    objPatient.TotalPrescriptionQuantity = Convert.ToInt32(dr["TotalPrescriptionQuantity"].ToString());
                    objPatient.TotalOfferedQuantity = Convert.ToInt32(dr["TotalOfferedQuantity"].ToString());
                    objPatient.NextOfferedQuantity = Convert.ToInt32(dr["NextOfferedQuantity"].ToString());
                    int unitCapacity = 0;
                    // ProjectsGet runs once per row to obtain the project's unit capacity.
                    unitCapacity = ProjectsGet("ProjectCode", objPatient.ProjectCode, "", culture).UnitCapacity;
                    objPatient.NeededOfferedQuantity = Convert.ToInt32(dr["NeededOfferedQuantity"].ToString());
                    // A unit capacity of zero or below skips the division, so BayedQuantity keeps
                    // the value it already held on the object before the subtraction below.
                    if (unitCapacity > 0)
                    {
                        // Integer division drops the remainder: 25 prescribed with a capacity of
                        // 10 gives 2.
                        objPatient.BayedQuantity = Convert.ToInt32(dr["TotalPrescriptionQuantity"].ToString())/unitCapacity;                        
                    }
                    // TotalOfferedQuantity was assigned above, so the subtraction uses this row's
                    // value: with 2 from the division and 1 offered, BayedQuantity becomes 1.
                    objPatient.BayedQuantity = objPatient.BayedQuantity - objPatient.TotalOfferedQuantity;
                    objPatient.ReturnDate = Convert.ToDateTime(dr["ReturnDate"].ToString());
                    objPatient.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objPatient.CreatedBy = dr["CreatedBy"].ToString();
                    objPatient.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objPatient.ModifiedBy = dr["ModifiedBy"].ToString();
                    objPatient.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            ds.Clear();
            ds.Dispose();
            // The DataSet is cleared and disposed; the returned Patient holds only copied values.
            return objPatient;
        }

        /// <summary>
        /// Read A Patient
        /// </summary>
        /// <param name="mode">mode :
        /// RolePatient</param>
        /// <param name="projectCode">ProjectCode</param>
        /// <param name="patientCode">PatientCode</param>
        /// <returns></returns>
        public static Patient PatientGet(string mode, string projectCode, string patientCode, string name, string firstName, string culture)
        {
            // Same mapping as the overload above, but the rows come from PatientsCount, which also
            // filters on name and first name.
            Addresses adr = new Addresses();

            Patient objPatient = new Patient();
            DataSet ds = new DataSet();
            // Here the mode comes before the DataSet in the argument list, unlike PatientsGet.
            ds = ProjectProvider.Instance.PatientsCount(mode, ds, projectCode, patientCode, name, firstName);
            if (ds.Tables.Count > 0)
            {
                // As above, the last matching row decides every field of the returned Patient.
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    objPatient.ProjectCode = dr["ProjectCode"].ToString();
                    objPatient.PatientCode = dr["PatientCode"].ToString();
                    objPatient.Name = dr["Name"].ToString();
                    objPatient.FirstName = dr["FirstName"].ToString();
                    // Same parsing rule as above: each date column must hold a value
                    // Convert.ToDateTime accepts.
                    objPatient.BirthDate = Convert.ToDateTime(dr["BirthDate"].ToString());
                    objPatient.FamilySituationCode = dr["FamilySituationCode"].ToString();
                    objPatient.FamilySituationLabel = CommunManager.ReferencielsGetLabel("KeyCode", objPatient.FamilySituationCode, "SITUATION");
                    objPatient.SexCode = dr["SexCode"].ToString();
                    objPatient.SexLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.SexCode, "SEXE", culture);
                    objPatient.HospitalizationDate = Convert.ToDateTime(dr["HospitalizationDate"].ToString());
                    objPatient.DeseaseDate = Convert.ToDateTime(dr["DeseaseDate"].ToString());
                    objPatient.ActivityFlagCode = dr["ActivityFlagCode"].ToString();
                    objPatient.ActivityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.ActivityFlagCode, "OUINON", culture);
                    objPatient.ConfidentialData = dr["ConfidentialData"].ToString();
                    objPatient.InscriptionDate = Convert.ToDateTime(dr["InscriptionDate"].ToString());
                    objPatient.SignFlagCode = dr["SignFlagCode"].ToString();
                    objPatient.SignFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.SignFlagCode, "OUINON", culture);
                    objPatient.BreakFlagCode = dr["BreakFlagCode"].ToString();
                    objPatient.BreakFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.BreakFlagCode, "OUINON", culture);
                    objPatient.BreakDate = Convert.ToDateTime(dr["BreakDate"].ToString());
                    objPatient.BreakSubject = dr["BreakSubject"].ToString();
                    // The address lookup runs once per row, keyed by the patient code read from
                    // that row.
                    adr = CommunManager.AddressesGet("AdressComplete", objPatient.PatientCode, "PATIENT", "", culture);
                    objPatient.AddressComplete = adr.AddressComplete;
                    objPatient.BeginTreatementDate = Convert.ToDateTime(dr["BeginTreatementDate"].ToString());
                    objPatient.SecurityFlagCode = dr["SecurityFlagCode"].ToString();
                    objPatient.SecurityFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.SecurityFlagCode, "OUINON", culture);
                    objPatient.StopFlagCode = dr["StopFlagCode"].ToString();
                    objPatient.StopFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.StopFlagCode, "OUINON", culture);
                    objPatient.StopDate = Convert.ToDateTime(dr["StopDate"].ToString());
                    objPatient.StopCode = dr["StopCode"].ToString();
                    // StopLabel again holds the stop code itself.
                    objPatient.StopLabel = objPatient.StopCode;
                    objPatient.StatusCode = dr["StatusCode"].ToString();
                    objPatient.StatusLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.StatusCode, "STATUSPATIENT", culture);
                    objPatient.DateEndOfProgramm = Convert.ToDateTime(dr["DateEndOfProgramm"].ToString());
                    objPatient.EndOfProgrammFlagCode = dr["EndOfProgrammFlagCode"].ToString();
                    objPatient.EndOfProgrammFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", objPatient.EndOfProgrammFlagCode, "OUINON", culture);
                    objPatient.LastValidateFormCode = dr["LastValidateFormCode"].ToString();
                    objPatient.LastPrescriptionQuantity = Convert.ToInt32(dr["LastPrescriptionQuantity"].ToString());
                    objPatient.TotalPrescriptionQuantity = Convert.ToInt32(dr["TotalPrescriptionQuantity"].ToString());
                    objPatient.TotalOfferedQuantity = Convert.ToInt32(dr["TotalOfferedQuantity"].ToString());
                    objPatient.NextOfferedQuantity = Convert.ToInt32(dr["NextOfferedQuantity"].ToString());
                    int unitCapacity = 0;
                    // The project is read once per row to get the unit capacity used for the
                    // bought quantity.
                    unitCapacity = ProjectsGet("ProjectCode", objPatient.ProjectCode, "", culture).UnitCapacity;
                    objPatient.NeededOfferedQuantity = Convert.ToInt32(dr["NeededOfferedQuantity"].ToString());
                    if (unitCapacity > 0)
                    {
                        // Same integer division as above: prescribed total divided by unit
                        // capacity, remainder dropped.
                        objPatient.BayedQuantity = Convert.ToInt32(dr["TotalPrescriptionQuantity"].ToString()) / unitCapacity;         
                    }
                    // The offered total is subtracted whether or not the division ran.
                    objPatient.BayedQuantity = objPatient.BayedQuantity - objPatient.TotalOfferedQuantity;
                    objPatient.ReturnDate = Convert.ToDateTime(dr["ReturnDate"].ToString());
                    objPatient.CreatedDate = Convert.ToDateTime(dr["CreatedDate"].ToString());
                    objPatient.CreatedBy = dr["CreatedBy"].ToString();
                    objPatient.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"].ToString());
                    objPatient.ModifiedBy = dr["ModifiedBy"].ToString();
                    objPatient.LastUpdate = Convert.ToDateTime(dr["LastUpdate"].ToString());
                }
            }
            // The DataSet is released before the populated Patient is returned.
            ds.Clear();
            ds.Dispose();
            return objPatient;
        }

        /// <summary>
        /// Read Patient list
        /// </summary>
        /// <param name="mode">mode :
        /// ProjectPatients</param>
        /// <param name="projectCode">ProjectCode</param>
        /// <returns></returns>
        public static DataTable PatientList(string mode, string projectCode)
        {
            // Returns the provider's first table copied into a new DataTable, or an empty table
            // with no columns when no table is returned.
            DataSet ds = new DataSet();
            DataTable dtComplete = new DataTable();
            ds = ProjectProvider.Instance.PatientsList(
                            ds,
                            mode,
                            projectCode);
            if (ds.Tables.Count > 0)
            {
                // Merge copies schema and rows, so the result is independent of the provider's
                // DataSet.
                dtComplete.Merge(ds.Tables[0]);
                
            }
            return dtComplete;
        }


        #endregion





    }
}
