/*
 * Business-layer operations for patients in a project and for their care responsibilities, sitting
 * between callers and the ProjectProvider singleton. Read methods take raw DataTables from the
 * provider and merge them with reference and lookup tables into one DataSet. They link those
 * tables with DataRelations built without constraints, copy the resolved labels and names onto
 * each row, and map rows to Patient or PatientResponsibilitie objects. Write methods pass object
 * properties in a fixed order to provider calls. Deleting a patient also deletes the patient's
 * documents and then records a trace. The count and numbering helpers read values from the first
 * table the provider returns.
 */
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Resources;
using Objects.Projects;
using Objects.Commun;
using Privetec.Providers;
using System.Collections.Generic;

namespace BLL
{
    public partial class ProjectManager
    {
        #region Patients

        /// <summary>
        /// Builds the patient list for a project, with labels resolved in the given culture. The
        /// raw rows come from the two-argument PatientList overload. The project's UnitCapacity is
        /// read once before the loop because every row's BayedQuantity is divided by it.
        /// </summary>
        public static List<Patient> PatientList(string mode, string projectCode, string culture)
        {
         DataTable rst;
         int unitQuantity=0;

         rst = ProjectManager.PatientList(mode, projectCode);
         //-- retrieve unitQuantity --
         unitQuantity = ProjectManager.ProjectsGet("ProjectCode", projectCode, "", culture).UnitCapacity;
         
         //-- create and merge additional tables --
         rst.TableName = "Patients";
         // These label columns are added empty so that the Patients table merged below carries
         // them. Each one is filled from a lookup relation in the row loop. A column that finds no
         // match stays DBNull, and ToString turns that into an empty string. StopLabel is never
         // filled here.
         rst.Columns.Add("FamilySituationLabel");
         rst.Columns.Add("SexeLabel");
         rst.Columns.Add("ActivityFlagLabel");
         rst.Columns.Add("SignFlagLabel");
         rst.Columns.Add("BreakFlagLabel");
         rst.Columns.Add("SecurityFlagLabel");
         rst.Columns.Add("StopFlagLabel");
         rst.Columns.Add("StopLabel");
         rst.Columns.Add("AddressComplete");
         rst.Columns.Add("StatusLabel");
         rst.Columns.Add("EndOfProgrammFlagLabel");

         // This array is reused for every relation lookup in the loop and is reassigned before
         // each use.
         DataRow[] drw;
         
         DataTable rstAddresses = new DataTable();
         // Addresses are fetched for all PATIENT field codes at once rather than per patient. They
         // are matched to patients through the relation that pairs PatientCode with FieldCode.
         rstAddresses = CommunManager.AddressesList("FieldName", "", "PATIENT", "");
         rstAddresses.TableName = "dtAddresses";
         
         DataTable rstFS = new DataTable();
         // Unlike the other lookups, this referential takes no culture argument, so
         // FamilySituationLabel is whatever Label the referential holds.
         rstFS = CommunManager.ReferencielsList("AllKey", "SITUATION");
         rstFS.TableName = "dtFamilySituations";

         DataTable rstYesorno = new DataTable();
         // A single yes/no reference table serves six flag columns: activity, sign, break, stop,
         // security and end of programme all relate to its Code column.
         rstYesorno = CommunManager.ReferencesList("AllKey", culture, "OUINON");
         rstYesorno.TableName = "dtOUINON";

         DataTable rstStats = new DataTable();
         rstStats = CommunManager.ReferencesList("AllKey", culture, "STATUSPATIENT");
         rstStats.TableName = "dtStatus";

         //-- Sexe --
         DataTable rstSexe = new DataTable();
         rstSexe = CommunManager.ReferencesList("AllKey", culture, "SEXE");
         rstSexe.TableName = "dtSexeLabel";

         //-- endFlag --
         DataTable rstEnd = new DataTable();
         rstEnd = CommunManager.ReferencesList("AllKey", culture, "OUINON");
         rstEnd.TableName = "dtEndFlagCode";

         
         // DataSet.Merge places each table under its TableName, which is why every table is
         // renamed first. The relations and Tables lookups below find tables only by those names,
         // and tables sharing a name would be merged into one.
         DataSet ds = new DataSet();
         ds.Merge(rst);
         ds.Merge(rstFS);
         ds.Merge(rstYesorno);
         ds.Merge(rstSexe);
         ds.Merge(rstAddresses);
         ds.Merge(rstStats);
         ds.Merge(rstEnd);
         
         // create relations
         ds.Relations.Add("dtPatients&dtFamilySituation", ds.Tables["Patients"].Columns["FamilySituationCode"], ds.Tables["dtFamilySituations"].Columns["Code"],false);
         // Every relation passes createConstraints false. No unique key is required on a lookup
         // Code column, and no foreign-key check runs against patient values. Patients is the
         // parent table, so GetChildRows returns the lookup rows whose Code equals the patient's
         // code.
         ds.Relations.Add("dtPatient&dtSexeLabel", ds.Tables["Patients"].Columns["SexCode"], ds.Tables["dtSexeLabel"].Columns["Code"], false);
         ds.Relations.Add("dtPatient&dtActivityFlagCode", ds.Tables["Patients"].Columns["ActivityFlagCode"],ds.Tables["dtOUINON"].Columns["Code"], false);
         ds.Relations.Add("dtPatient&dtSignFlagCode", ds.Tables["Patients"].Columns["SignFlagCode"], ds.Tables["dtOUINON"].Columns["Code"], false);
         ds.Relations.Add("dtPatient&dtBreakFlagCode", ds.Tables["Patients"].Columns["BreakFlagCode"], ds.Tables["dtOUINON"].Columns["Code"], false);
         ds.Relations.Add("dtPatient&dtStopFlagCode", ds.Tables["Patients"].Columns["StopFlagCode"], ds.Tables["dtOUINON"].Columns["Code"], false);
         // A patient with several address rows keeps only the last row's AddressComplete, because
         // the loop below overwrites the value on each match.
         ds.Relations.Add("dtPatient&dtAddresses", ds.Tables["Patients"].Columns["PatientCode"], ds.Tables["dtAddresses"].Columns["FieldCode"], false);
         ds.Relations.Add("dtPatient&dtSecurityFlag", ds.Tables["Patients"].Columns["SecurityFlagCode"], ds.Tables["dtOUINON"].Columns["Code"], false);
         ds.Relations.Add("dtPatient&dtStatus", ds.Tables["Patients"].Columns["StatusCode"], ds.Tables["dtStatus"].Columns["Code"], false);
         ds.Relations.Add("dtPatient&dtEndFlagCode", ds.Tables["Patients"].Columns["EndOfProgrammFlagCode"], ds.Tables["dtOUINON"].Columns["Code"], false); 
         
         //--  row valuation 
         List<Patient> lst = new List<Patient>();
         // Each lookup loop assigns on every matching child row. With duplicate codes the last
         // matching row wins, and with no match the label column is left DBNull.
         foreach(DataRow row in ds.Tables["Patients"].Rows)
         {
         //-- family situation
         drw = row.GetChildRows("dtPatients&dtFamilySituation");
         foreach (DataRow c in drw)
           {
            row["FamilySituationLabel"] = c["Label"];
            }
            
          //-- sexe --
          drw = row.GetChildRows("dtPatient&dtSexeLabel");
         foreach (DataRow c in drw)
           {
            row["SexeLabel"] = c["Label"];
            }
            
          //-- Activity flag --
          drw = row.GetChildRows("dtPatient&dtActivityFlagCode");
         foreach (DataRow c in drw)
           {
            row["ActivityFlagLabel"] = c["Label"];
            }

           //-- sign flag --
          drw = row.GetChildRows("dtPatient&dtSignFlagCode");
         foreach (DataRow c in drw)
           {
            row["SignFlagLabel"] = c["Label"];
            }
            
            //-- break flag --
          drw = row.GetChildRows("dtPatient&dtBreakFlagCode");
         foreach (DataRow c in drw)
           {
            row["BreakFlagLabel"] = c["Label"];
            }
            
          //-- stop flag --
          drw = row.GetChildRows("dtPatient&dtStopFlagCode");
         foreach (DataRow c in drw)
           {
            row["StopFlagLabel"] = c["Label"];
            }
            
            //-- addresses --
          drw = row.GetChildRows("dtPatient&dtAddresses");
         foreach (DataRow c in drw)
           {
            row["AddressComplete"] = c["AddressComplete"];
            }
            //-- security flag --
          drw = row.GetChildRows("dtPatient&dtSecurityFlag");
         foreach (DataRow c in drw)
           {
            // This name differs in case from the SecurityFlagLabel column added above. DataRow
            // lookup by name falls back to a case-insensitive match when only one column fits, so
            // this call fills that column.
            row["SecurityFlaglabel"] = c["Label"];
            }
            
             //-- status --
          drw = row.GetChildRows("dtPatient&dtStatus");
         foreach (DataRow c in drw)
           {
            row["StatusLabel"] = c["Label"];
            }
            
             //-- end flag --
          drw = row.GetChildRows("dtPatient&dtEndFlagCode");
         foreach (DataRow c in drw)
           {
            row["EndOfProgrammFlagLabel"] = c["Label"];
            }

         // Text fields use ToString, so DBNull becomes an empty string. Dates and quantities are
         // parsed from their string form using the current culture. A DBNull date or quantity
         // becomes an empty string, which Convert.ToDateTime and Convert.ToInt32 reject with a
         // FormatException, so each of those columns must hold a value.
         Patient p = new Patient();
         p.ProjectCode = row["ProjectCode"].ToString();
         p.PatientCode = row["PatientCode"].ToString();
         p.Name = row["Name"].ToString();
         p.FirstName = row["FirstName"].ToString();
         p.BirthDate = Convert.ToDateTime(row["BirthDate"].ToString());
         p.FamilySituationCode = row["FamilySituationCode"].ToString();
         p.FamilySituationLabel = row["FamilySituationLabel"].ToString();
         p.SexCode = row["SexCode"].ToString();
         p.SexLabel = row["SexeLabel"].ToString();
         p.HospitalizationDate = Convert.ToDateTime(row["HospitalizationDate"].ToString());
         p.DeseaseDate = Convert.ToDateTime(row["DeseaseDate"].ToString());
         p.ActivityFlagCode = row["ActivityFlagCode"].ToString();
         p.ActivityFlagLabel = row["ActivityFlagLabel"].ToString();
         p.ConfidentialData = row["ConfidentialData"].ToString();
         p.InscriptionDate = Convert.ToDateTime(row["InscriptionDate"].ToString());
         p.SignFlagCode = row["SignFlagCode"].ToString();
         p.SignFlagLabel = row["SignFlagLabel"].ToString();
         p.BreakFlagCode = row["BreakFlagCode"].ToString();
         p.BreakFlagLabel = row["BreakFlagLabel"].ToString();
         p.BreakDate = Convert.ToDateTime(row["BreakDate"].ToString());
         p.BreakSubject = row["BreakSubject"].ToString();
         p.AddressComplete = row["AddressComplete"].ToString();
         p.BeginTreatementDate = Convert.ToDateTime(row["BeginTreatementDate"].ToString());
         p.SecurityFlagCode = row["SecurityFlagCode"].ToString();
         p.SecurityFlagLabel = row["SecurityFlagLabel"].ToString();
         p.StopFlagCode = row["StopFlagCode"].ToString();
         p.StopFlagLabel = row["StopFlagLabel"].ToString();
         p.StopDate = Convert.ToDateTime(row["StopDate"].ToString());
         p.StopCode = row["StopCode"].ToString();
         // StopLabel takes the raw StopCode rather than a looked-up label.
         p.StopLabel = p.StopCode;
         p.StatusCode = row["StatusCode"].ToString();
         p.StatusLabel = row["StatusLabel"].ToString();
         p.DateEndOfProgramm = Convert.ToDateTime(row["DateEndOfProgramm"].ToString());
         p.EndOfProgrammFlagCode = row["EndOfProgrammFlagCode"].ToString();
         p.EndOfProgrammFlagLabel = row["EndOfProgrammFlagLabel"].ToString();
         p.LastValidateFormCode = row["LastValidateFormCode"].ToString();
         p.LastPrescriptionQuantity = Convert.ToInt32(row["LastPrescriptionQuantity"].ToString());
         p.TotalPrescriptionQuantity = Convert.ToInt32(row["TotalPrescriptionQuantity"].ToString());
         p.TotalOfferedQuantity = Convert.ToInt32(row["TotalOfferedQuantity"].ToString());
         p.NextOfferedQuantity = Convert.ToInt32(row["NextOfferedQuantity"].ToString());
         p.NeededOfferedQuantity = Convert.ToInt32(row["NeededOfferedQuantity"].ToString());
         // With a positive unit capacity, BayedQuantity is the whole number of units in
         // TotalPrescriptionQuantity, found by integer division. TotalOfferedQuantity is then
         // subtracted. For example, 250 prescribed with capacity 30 and 3 offered gives 250 / 30 =
         // 8, then 8 - 3 = 5. With a capacity of zero or less the division is skipped, and the
         // subtraction starts from the value a new Patient already holds.
         if(unitQuantity > 0)
         {
         p.BayedQuantity = Convert.ToInt32(row["TotalPrescriptionQuantity"].ToString()) / unitQuantity;
         }
         p.BayedQuantity = p.BayedQuantity - p.TotalOfferedQuantity;
         p.ReturnDate = Convert.ToDateTime(row["ReturnDate"].ToString());
         p.CreatedDate = Convert.ToDateTime(row["CreatedDate"].ToString());
         p.CreatedBy = row["CreatedBy"].ToString();
         p.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"].ToString());
         p.ModifiedBy = row["ModifiedBy"].ToString();
         p.LastUpdate = Convert.ToDateTime(row["LastUpdate"].ToString());
         lst.Add(p);
         }
         
         // This only releases the working DataSet; the returned Patient objects hold their own
         // values.
         ds.Clear();
         ds.Dispose();
         
         return lst;
        }

        /// <summary>
        /// Create a patient 
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objPatient"></param>
        public static void PatientInsert(string mode, Patient objPatient)
        {
            //-- CreatePatients --
            Privetec.Providers.ProjectProvider.Instance.PatientsInsert(mode, objPatient.ProjectCode,objPatient.PatientCode, objPatient.Name, objPatient.FirstName, 
             objPatient.BirthDate, objPatient.FamilySituationCode, objPatient.SexCode, objPatient.HospitalizationDate, objPatient.DeseaseDate, 
             objPatient.ActivityFlagCode, objPatient.ConfidentialData, objPatient.InscriptionDate, objPatient.SignFlagCode, 
             objPatient.BreakFlagCode, objPatient.BreakDate, objPatient.BreakSubject, objPatient.BeginTreatementDate, objPatient.SecurityFlagCode, 
             objPatient.StopFlagCode, objPatient.StopDate, objPatient.StopCode, objPatient.LastValidateFormCode, objPatient.LastPrescriptionQuantity, 
             objPatient.TotalPrescriptionQuantity, objPatient.TotalOfferedQuantity, objPatient.NextOfferedQuantity, objPatient.NeededOfferedQuantity,
             objPatient.ReturnDate, objPatient.StatusCode, objPatient.DateEndOfProgramm, objPatient.EndOfProgrammFlagCode, 
             objPatient.CreatedDate, objPatient.CreatedBy, objPatient.ModifiedDate, objPatient.ModifiedBy, objPatient.LastUpdate);
        }
        
        /// <summary>
        /// Update a patient 
        /// </summary>
        /// <param name="mode"></param>
        /// <param name="objPatient"></param>
        public static void PatientUpdate(string mode, Patient objPatient)
        {
            //-- UpdatePatients --
            Privetec.Providers.ProjectProvider.Instance.PatientsUpdate(mode, objPatient.ProjectCode,objPatient.PatientCode, objPatient.Name, objPatient.FirstName, 
             objPatient.BirthDate, objPatient.FamilySituationCode, objPatient.SexCode, objPatient.HospitalizationDate, objPatient.DeseaseDate, 
             objPatient.ActivityFlagCode, objPatient.ConfidentialData, objPatient.InscriptionDate, objPatient.SignFlagCode, 
             objPatient.BreakFlagCode, objPatient.BreakDate, objPatient.BreakSubject, objPatient.BeginTreatementDate, objPatient.SecurityFlagCode, 
             objPatient.StopFlagCode, objPatient.StopDate, objPatient.StopCode, objPatient.LastValidateFormCode, objPatient.LastPrescriptionQuantity, 
             objPatient.TotalPrescriptionQuantity, objPatient.TotalOfferedQuantity, objPatient.NextOfferedQuantity, objPatient.NeededOfferedQuantity,
             objPatient.ReturnDate, objPatient.StatusCode, objPatient.DateEndOfProgramm, objPatient.EndOfProgrammFlagCode, 
             objPatient.CreatedDate, objPatient.CreatedBy, objPatient.ModifiedDate, objPatient.ModifiedBy, objPatient.LastUpdate);
        }
        
        /// <summary>
        /// Deletes a patient given as an object in three steps: the provider delete, then deletion
        /// of the patient's documents, then a trace. The trace is written last, so it is recorded
        /// only if both deletions return without throwing. The mode argument reaches only the
        /// provider call.
        /// </summary>
        public static void PatientDelete(string mode, Patient objPatient)
        {
            // -- delete patient --
          Privetec.Providers.ProjectProvider.Instance.PatientsDelete(mode, objPatient.ProjectCode, objPatient.PatientCode);
          //-- delete the patient's documents --
          DocumentsDeletePatient(objPatient.ProjectCode, objPatient.PatientCode);
          
          //-- create trace : type = 1 --
          string label = "{0} :{1}, {2} :{3}";
          // The message is built as resource label, patient code, resource label, project code.
          // For patient P_12 in project PRJ1 it reads "LblPatient :P_12, LblCode :PRJ1", with the
          // two resource texts in place of the names.
          string message = String.Format(label, Resources.Projects.LblPatient, objPatient.PatientCode, Resources.Projects.LblCode, objPatient.ProjectCode);
          // The project and patient codes are also passed as separate trace arguments, and the two
          // trailing arguments are empty strings.
          Commun.CreateTrace("3", "1", message, objPatient.ProjectCode, objPatient.PatientCode, "", "");
        }
        
        /// <summary>
        /// Same steps as the object overload, for callers that hold only the two codes. Any change
        /// to the deletion order or the trace text needs to be made in both overloads.
        /// </summary>
        public static void PatientDelete(string mode, string projectCode, string patientCode)
        {
            // -- delete patient --
          Privetec.Providers.ProjectProvider.Instance.PatientsDelete(mode, projectCode, patientCode);
          //-- delete the patient's documents --
          DocumentsDeletePatient(projectCode, patientCode);
          
           //-- create trace : type = 1 --
          string label = "{0} :{1}, {2} :{3}";
          string message = String.Format(label, Resources.Projects.LblPatient, patientCode, Resources.Projects.LblCode, projectCode);
          Commun.CreateTrace("3", "1", message, projectCode, patientCode, "", "");
        }

        /// <summary>
        /// Highest number used in the patient codes
        /// </summary>
        /// <param name="projectCode"></param>
        /// <param name="patientCode"></param>
        public static int PatientCodeAllocation(string projectCode, string patientCode)
        {
            DataSet ds = new DataSet();
            string[] value=null;
            int n=0;
            int max=0;
            // The provider fills ds for the PatientAllocationCode mode. Only rows whose
            // PatientCode contains an underscore are counted, and the number taken is the text
            // between the first underscore and the next one.
            ds = Privetec.Providers.ProjectProvider.Instance.PatientsAllocCode("PatientAllocationCode", ds, projectCode, patientCode);
            if(ds.Tables.Count!=0)
            {
            foreach(DataRow r in ds.Tables[0].Rows)
            {
            if(r["PatientCode"].ToString().Contains("_"))
            {
            string s = r["PatientCode"].ToString();
            value = s.Split('_');
            // P_12 gives 12, and P_7_B gives 7 because only split element 1 is read. A non-numeric
            // segment such as P_AB, or an empty one such as P_, makes Convert.ToInt32 throw a
            // FormatException.
            n = Convert.ToInt32(value[1].ToString());
            if(n>max)
            {
            max=n;
            }
            }
            }
            }
            // Because max starts at 0, the result is 0 when there is no table, no row, no
            // underscore code, or only numbers of zero or less.
            return max;
        }
        
        /// <summary>
        /// Reports whether the provider's Count query for this project and patient code returns
        /// something other than "0". Only the first row of the first table is read, so a table with
        /// no rows makes Rows[0] throw an IndexOutOfRangeException.
        /// </summary>
        public static bool PatientCount(string projectCode, string patientCode)
        {
            DataSet ds = new DataSet();
            bool exist = false;

                ds = Privetec.Providers.ProjectProvider.Instance.PatientsGet(ds, "Count", projectCode, patientCode);
                if (ds.Tables.Count != 0)
                {
                    DataRow r = ds.Tables[0].Rows[0];
                    // The test is an exact string comparison with "0". Any other text counts as
                    // existing, including the empty string that DBNull produces.
                    if (r["Count"].ToString() == "0")
                        exist = false;
                    else
                        exist = true;

                }
                
            return exist
             ;
        }
        
        /// <summary>
        /// This overload also sends a mode, a name and a first name to the provider's
        /// PatientsCount. It reads the first row and applies the same "0" test as the overload
        /// above.
        /// </summary>
        public static bool PatientCount(string mode, string projectCode, string patientCode, string name, string firstName)
        {
            DataSet ds = new DataSet();
            bool exist = false;
            
            ds = Privetec.Providers.ProjectProvider.Instance.PatientsCount(mode, ds, projectCode, patientCode, name, firstName);
            if (ds.Tables.Count != 0)
            {
                DataRow r = ds.Tables[0].Rows[0];
                if (r["Count"].ToString() == "0")
                    exist = false;
                else
                    exist = true;

            }

            return exist;
        }

        /// <summary>
        /// retrieve the patient number
        /// </summary>
        /// <param name="projectCode"></param>
        /// <param name="patientCode"></param>
        public static int PatientNumber(string projectCode, string patientCode)
        {
            DataSet ds = new DataSet();
            // The NumberPatient query returns a Count column, and the result is that count plus
            // one. For example, a Count of 14 gives 15.
            ds = Privetec.Providers.ProjectProvider.Instance.PatientsGet(ds, "NumberPatient", projectCode, patientCode);

            if (ds.Tables.Count != 0)
            {
                DataRow r = ds.Tables[0].Rows[0];
                // A count that Commun.IsNumeric rejects gives 0, and so does a result with no
                // tables, so 0 never comes from a valid count.
                if (!Commun.IsNumeric(r["Count"].ToString()))
                {
                    return 0;
                }
               return Convert.ToInt32(r["Count"].ToString()) + 1;
            }
            return 0;
        }
        
        #endregion

        #region PatientResponsibilities

        /// <summary>
        /// Returns one responsibility for the patient at beginDate. Each returned row overwrites
        /// the same object, so with several rows the last one wins. With no rows the caller gets a
        /// new PatientResponsibilitie with no fields filled from data.
        /// </summary>
        public static PatientResponsibilitie PatientResponsibilitieGet(string mode, string projectCode, string patientCode, DateTime beginDate, string culture)
        {
            PatientResponsibilitie respons = new PatientResponsibilitie();
            DataSet ds = new DataSet();
            // The responsibility key is passed empty, so the project, patient, mode and beginDate
            // select the rows.
            ds = Privetec.Providers.ProjectProvider.Instance.PatientResponsibilitiesGet(ds, mode, projectCode, patientCode, "",beginDate);
            
            if(ds.Tables.Count>0)
            {
                foreach(DataRow d in ds.Tables[0].Rows)
                {
                respons.ProjectCode = d["ProjectCode"].ToString();
                respons.PatientCode = d["PatientCode"].ToString();
                respons.ResponsibilitieKey = d["ResponsibilitieKey"].ToString();
                respons.ActivityFlagCode = d["ActivityFlagCode"].ToString();
                respons.DoctorKey = d["DoctorKey"].ToString();
                respons.StructCode = d["StructCode"].ToString();
                respons.EducatorKey = d["EducatorKey"].ToString();
                respons.CoordinatorKey = d["CoordinatorKey"].ToString();
//-- work place --
                WorkPlace w = WorkPlacesGet("FieldCode", respons.DoctorKey, "", respons.StructCode, "", culture);
                // The workplace is found from the doctor key and the structure code. The three
                // fields are cleared first and are taken from the workplace only when its AdrCode
                // is non-empty.
                respons.StructName = String.Empty;
                respons.GeographicalSectorLabel = String.Empty;
                respons.GeographicalSectorCode = String.Empty;
                if(!String.IsNullOrEmpty(w.AdrCode))
                {
                respons.StructName = w.CorporateName;
                respons.GeographicalSectorLabel = w.GeographicalSectorLabel;
                respons.GeographicalSectorCode = w.GeographicalSectorCode;
                }
//-- intervening --
                respons.DoctorName =CommunManager.InterveningGet("Code", respons.DoctorKey, culture).FullName;
                // As with the doctor, each name here is a separate InterveningGet call for every
                // row. The list method below instead joins all of them against one intervening
                // table in memory.
                respons.EducatorName =CommunManager.InterveningGet("Code", respons.EducatorKey, culture).FullName;
                respons.CoordinatorName =CommunManager.InterveningGet("Code", respons.CoordinatorKey, culture).FullName;
                // These dates are parsed from strings, so a DBNull value throws a FormatException,
                // as in the patient list.
                respons.BeginDate = Convert.ToDateTime(d["BeginDate"].ToString());
                respons.EndDate = Convert.ToDateTime(d["EndDate"].ToString());
                respons.CreatedDate = Convert.ToDateTime(d["CreatedDate"].ToString());
                respons.CreatedBy = d["CreatedBy"].ToString();
                respons.ModifiedDate = Convert.ToDateTime(d["ModifiedDate"].ToString());
                respons.ModifiedBy = d["ModifiedBy"].ToString();
                respons.LastUpdate = Convert.ToDateTime(d["LastUpdate"].ToString());
                }
                }
                
                ds.Clear();
                ds.Dispose();
                
            return respons;
        }

        /// <summary>
        /// Lists the responsibilities matching the filters, with people, workplace and sector
        /// resolved in memory. The raw table, all intervenings and all workplaces are each loaded
        /// once, merged into one DataSet and linked by relations. The intervening and workplace
        /// tables are loaded whole, whatever filter is given.
        /// </summary>
        public static List<PatientResponsibilitie> PatientResponsibilitieList(string mode, string projectCode, string patientCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey, string culture)
        {
            DataSet ds = new DataSet();
            List<PatientResponsibilitie> lst = new List<PatientResponsibilitie>();
            DataTable rst = PatientResponsibilitieList(mode, projectCode, patientCode, doctorKey, structCode, educatorKey, coordinatorKey);
            rst.TableName = "PatientResponsibilities";
 //-------------------------------------------------------           
            DataTable rst2 = CommunManager.InterveningListWithLabel("All", "","", "", culture);
            rst2.TableName = "Intervenings";
 //------------------------------------------------------           
            DataTable rst3 = WorkPlacesListWithLabel("All", "","","","","",culture);
            rst3.TableName = "WorkPlaces";

            ds.Merge(rst);
            ds.Merge(rst2);
            ds.Merge(rst3);
            // The sector table and its relation are added only when the provider's result has a
            // GeographicalSectorCode column. The row loop checks the same condition before it uses
            // the relation, which does not exist otherwise.
            if(ds.Tables["PatientResponsibilities"].Columns.Contains("GeographicalSectorCode"))
            {
            DataTable rst4 = GeographicalSectorsList("All");
            rst4.TableName = "GeographicalSector";
            ds.Merge(rst4);
            ds.Relations.Add("PatientResponsibilities&GeographicalSector", ds.Tables["PatientResponsibilities"].Columns["GeographicalSectorCode"], ds.Tables["GeographicalSector"].Columns["SectorCode"], false);
            }
            
            // Workplaces are matched on two columns. InterveningKey pairs with DoctorKey and
            // FieldCode pairs with StructCode, by position in the two arrays. A workplace row
            // therefore matches only when both the doctor and the structure agree.
            DataColumn[] k = new DataColumn[2];
            k[0] = ds.Tables["WorkPlaces"].Columns["InterveningKey"];
            k[1] = ds.Tables["WorkPlaces"].Columns["FieldCode"];
   
            DataColumn[] fk = new DataColumn[2];
            fk[0] = ds.Tables["PatientResponsibilities"].Columns["DoctorKey"];
            fk[1] = ds.Tables["PatientResponsibilities"].Columns["StructCode"];
            
            // create relations
            ds.Relations.Add("PatientResponsibilitie&WorkPlaces", fk, k, false);
            // All three person relations point at Intervenings.InterveningKey. Without
            // constraints, the same intervening row can match as doctor, educator and coordinator.
            ds.Relations.Add("PatientResponsibilities&Doctor", ds.Tables["PatientResponsibilities"].Columns["DoctorKey"], ds.Tables["Intervenings"].Columns["InterveningKey"], false);
            ds.Relations.Add("PatientResponsibilities&Educator", ds.Tables["PatientResponsibilities"].Columns["EducatorKey"], ds.Tables["Intervenings"].Columns["InterveningKey"], false);
            ds.Relations.Add("PatientResponsibilities&Coordinator", ds.Tables["PatientResponsibilities"].Columns["CoordinatorKey"], ds.Tables["Intervenings"].Columns["InterveningKey"], false);

            //--  row valuation 
            foreach(DataRow x in ds.Tables["PatientResponsibilities"].Rows)
            {
            DataRow[] rows;
            PatientResponsibilitie p = new PatientResponsibilitie();
                p.ProjectCode = x["ProjectCode"].ToString();
                p.PatientCode = x["PatientCode"].ToString();
                p.ResponsibilitieKey = x["ResponsibilitieKey"].ToString();
                p.ActivityFlagCode = x["ActivityFlagCode"].ToString();
                p.DoctorKey = x["DoctorKey"].ToString();
                p.StructCode = x["StructCode"].ToString();
                p.EducatorKey = x["EducatorKey"].ToString();
                p.CoordinatorKey = x["CoordinatorKey"].ToString();
                // The sector fields start empty, so they hold a defined value even when neither
                // the sector relation nor the workplace relation matches.
                p.GeographicalSectorLabel = string.Empty;
                p.GeographicalSectorCode = string.Empty;
//-- geographical sector --
            if(ds.Tables["PatientResponsibilities"].Columns.Contains("GeographicalSectorCode"))
            {
            p.GeographicalSectorCode = x["GeographicalSectorCode"].ToString();
            // The sector label comes from the sector table rather than from the responsibility
            // row.
            rows = x.GetChildRows("PatientResponsibilities&GeographicalSector");
            foreach (DataRow c in rows)
                { 
            p.GeographicalSectorLabel = c["GeographicalSectorLabel"].ToString();
            }
            }
//-- work place --
            rows = x.GetChildRows("PatientResponsibilitie&WorkPlaces");
            // The workplace match runs after the sector lookup and overwrites both sector fields.
            // When a workplace is found, its sector therefore replaces the one stored on the
            // responsibility row. StructName is set only here.
            foreach (DataRow c in rows)
                { 
            p.StructName = c["CorporateName"].ToString();
            p.GeographicalSectorLabel = c["GeographicalSectorLabel"].ToString();
            p.GeographicalSectorCode = c["GeographicalSectorCode"].ToString();
            }
//-- intervening --
            rows = x.GetChildRows("PatientResponsibilities&Doctor");
            foreach (DataRow c in rows)
                { 
            // Each name is built as Name, a space, then FirstName, so Name A with FirstName B
            // gives "A B". With no matching intervening, the name is left unset.
            p.DoctorName = c["Name"].ToString() + " " + c["FirstName"].ToString();
            }
            
            rows = x.GetChildRows("PatientResponsibilities&Educator");
            foreach (DataRow c in rows)
                { 
            p.EducatorName = c["Name"].ToString() + " " + c["FirstName"].ToString();
            }
            
            rows = x.GetChildRows("PatientResponsibilities&Coordinator");
            foreach (DataRow c in rows)
                { 
            p.CoordinatorName = c["Name"].ToString() + " " + c["FirstName"].ToString();
            }
            // These dates are parsed from strings, so each must be non-null or Convert.ToDateTime
            // throws a FormatException.
            p.BeginDate = Convert.ToDateTime(x["BeginDate"].ToString());
            p.EndDate = Convert.ToDateTime(x["EndDate"].ToString());
            p.CreatedDate = Convert.ToDateTime(x["CreatedDate"].ToString());
            p.CreatedBy = x["CreatedBy"].ToString();
            p.ModifiedDate = Convert.ToDateTime(x["ModifiedDate"].ToString());
            p.ModifiedBy = x["ModifiedBy"].ToString();
            p.LastUpdate = Convert.ToDateTime(x["LastUpdate"].ToString());
            lst.Add(p);
            }
            ds.Clear();
            ds.Dispose();
            
             return lst;
        }

        /// <summary>
        /// Returns the first table from the provider, merged into a new DataTable. When the
        /// provider returns no tables, the result is an empty table with no columns.
        /// </summary>
        public static DataTable PatientResponsibilitieList(string mode, string projectCode, string patientCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey)
        {
            DataSet ds = new DataSet();
            DataTable rst = new DataTable();
            ds = Privetec.Providers.ProjectProvider.Instance.PatientResponsibilitiesList(ds, mode, projectCode, patientCode, doctorKey, structCode, educatorKey, coordinatorKey);
            if(ds.Tables.Count>0)
            {
                rst.Merge(ds.Tables[0]);
                }
                return rst;
        }


        /// <summary>
        /// Sends the responsibility's stored fields to the provider in the fixed positional order
        /// it expects. The resolved names, the structure name and the sector fields are not sent.
        /// </summary>
        public static void PatientResponsibilitieInsert(string mode, PatientResponsibilitie objPatientResponsibilitie)
        {
            //-- CreatePatientResponsibilitie --
            Privetec.Providers.ProjectProvider.Instance.PatientResponsibilitiesInsert(mode, objPatientResponsibilitie.ProjectCode, objPatientResponsibilitie.PatientCode, objPatientResponsibilitie.ResponsibilitieKey, objPatientResponsibilitie.ActivityFlagCode, objPatientResponsibilitie.DoctorKey, objPatientResponsibilitie.StructCode, objPatientResponsibilitie.EducatorKey, objPatientResponsibilitie.CoordinatorKey, objPatientResponsibilitie.BeginDate, objPatientResponsibilitie.EndDate, objPatientResponsibilitie.CreatedDate, objPatientResponsibilitie.CreatedBy, objPatientResponsibilitie.ModifiedDate, objPatientResponsibilitie.ModifiedBy, objPatientResponsibilitie.LastUpdate);
        }
        
        /// <summary>
        /// Sends the same fields, in the same order, as the insert above.
        /// </summary>
        public static void PatientResponsibilitieUpdate(string mode, PatientResponsibilitie objPatientResponsibilitie)
        {
            //-- UpdatePatientResponsibilitie --
            Privetec.Providers.ProjectProvider.Instance.PatientResponsibilitiesUpdate(mode, objPatientResponsibilitie.ProjectCode, objPatientResponsibilitie.PatientCode,objPatientResponsibilitie.ResponsibilitieKey, objPatientResponsibilitie.ActivityFlagCode, objPatientResponsibilitie.DoctorKey, objPatientResponsibilitie.StructCode, objPatientResponsibilitie.EducatorKey, objPatientResponsibilitie.CoordinatorKey, objPatientResponsibilitie.BeginDate, objPatientResponsibilitie.EndDate, objPatientResponsibilitie.CreatedDate, objPatientResponsibilitie.CreatedBy, objPatientResponsibilitie.ModifiedDate, objPatientResponsibilitie.ModifiedBy, objPatientResponsibilitie.LastUpdate);
        }
        
        
        public static void PatientResponsibilitieDelete(string mode, PatientResponsibilitie objPatientResponsibilitie)
        {
          // Only the project, the patient, the responsibility key and BeginDate are passed, so no
          // other field of the object affects the delete.
          Privetec.Providers.ProjectProvider.Instance.PatientResponsibilitiesDelete(mode, objPatientResponsibilitie.ProjectCode, objPatientResponsibilitie.PatientCode, objPatientResponsibilitie.ResponsibilitieKey, objPatientResponsibilitie.BeginDate);
        }
        
        /// <summary>
        /// Uses the same first-row read and "0" test as the patient counts, so a table with no rows
        /// throws an IndexOutOfRangeException.
        /// </summary>
        public static bool PatientResponsibilitieCount(string mode, string projectCode, string patientCode)
        {
            DataSet ds = new DataSet();
            bool exist = false;
            ds = Privetec.Providers.ProjectProvider.Instance.PatientResponsibilitiesCount(mode, ds, projectCode, patientCode);
            if (ds.Tables.Count != 0)
            {
                DataRow r = ds.Tables[0].Rows[0];
                if (r["Count"].ToString() == "0")
                    exist = false;
                else
                    exist = true;

            }
            return exist
             ;
        }
        #endregion
    }
}
